' Manages a grid of discount rules stored in the config_discountrules table, where each rule pairs
' a starting sum with a discount. rulesGen rebuilds the grid from the database; it runs on load
' and again after deletions. Edit and add both open the shared frm_addDiscountRule dialog, passing
' a rule id, and edit also passes the values read from the selected row. Errors go to
' frm_errorMsg.
Namespace RenviZo
Public Class frm_discountRules


    ''' <summary>
    ''' Clears the grid and then refills it with one row per database rule, so repeated calls do not
    ''' duplicate rows.
    ''' </summary>
    Sub rulesGen()
        Try
            dg_discountRules.Rows.Clear()

            ' Column order (id, startSumm, discount) must match the grid's cell positions, because
            ' the edit and delete handlers read cells 0 to 2 by index.
            Dim tbl As DataTable = SQLSelect("SELECT id, startSumm, discount FROM config_discountrules").Tables(0)
            For Each r As DataRow In tbl.Rows
                Dim id As Integer = r(0)
                Dim summ As Decimal = r(1)
                Dim discount As Decimal = r(2)
                dg_discountRules.Rows.Add(id, summ, discount)
            Next
        Catch ex As Exception
            Call frm_errorMsg.error("Ошибка при загрузке правил дисконта", ex, True)
        End Try
    End Sub

    Private Sub frm_discountRules_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = design.backColor
        translateForm(Me, Nothing)
        setButtonStyle(Nothing, Nothing, New Button() {cmd_add, cmd_delete, cmd_edit}, Nothing)

        Call rulesGen()
    End Sub

    Private Sub cmd_edit_Click(sender As Object, e As EventArgs) Handles cmd_edit.Click
        Try
            If dg_discountRules.SelectedRows.Count <> 1 Then
                MsgBox("Выберите одно правило")
                Exit Sub
            End If

            ' Uses the default form instance, so ruleId and both text boxes are set before
            ' ShowDialog. The grid is not reloaded here after the dialog closes.
            With frm_addDiscountRule
                Dim row = dg_discountRules.SelectedRows(0)

                Dim ruleId As Integer = row.Cells(0).Value
                Dim startSumm As Decimal = row.Cells(1).Value
                Dim discount As Decimal = row.Cells(2).Value

                .ruleId = ruleId
                ' N2 adds group separators to the sum, while F2 gives the discount plain two
                ' decimals.
                .txt_startSumm.Text = startSumm.ToString("N2")
                .txt_discount.Text = discount.ToString("F2")

                .ShowDialog()
            End With
        Catch ex As Exception
            Call frm_errorMsg.error("Ошибка при редактировании правила дисконта", ex, True)
        End Try
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        Try
            If dg_discountRules.SelectedRows.Count = 0 Then
                MsgBox("Необходимо выбрать хотя бы одно правило для удаления")
                Exit Sub
            End If

            Dim result As DialogResult = MessageBox.Show("Вы действительно хотите удалить выбранные правила?", "Внимание!", _
                                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result = DialogResult.Yes Then
                ' Each selected id is cast to Integer before it is put into its own DELETE, and
                ' all the deletes run between SQLbegin and SQlcommit.
                SQLbegin()
                For Each row As DataGridViewRow In dg_discountRules.SelectedRows()
                    SQLInsertUpdate("DELETE FROM config_discountrules WHERE id=" & CInt(row.Cells(0).Value).ToString, True)
                Next
                SQlcommit()
            End If

            ' Reload runs even when the user answers No.
            rulesGen()

        Catch ex As Exception
            Call frm_errorMsg.error("Ошибка удаления правила", ex, True)
        End Try
    End Sub


    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        With frm_addDiscountRule
            ' Passes -1 where edit passes a real id, and clears the fields because the default
            ' instance keeps values from earlier use.
            .ruleId = -1
            .txt_discount.Clear()
            .txt_startSumm.Clear()

            .ShowDialog()
        End With
    End Sub
End Class
End Namespace
