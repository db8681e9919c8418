' Edits one employee's salary settings: a percent of sales, a fixed sum and a per-day sum, each
' switched on by its own checkbox. Choosing an employee in the combo resets the controls, enables
' the group boxes and fills them from that employee's salary_config row. Saving writes the row
' back through the same form-level context and then clears the selection. An unchecked component
' is stored as -1, and on load any value not above zero leaves its checkbox off. Two further
' buttons open modal group and bonus dialogs for the selected employee.
Imports System.Windows.Forms

Namespace RenviZo
Public Class frm_salaryConfig

    ''' <summary>
    ''' One context lives as long as the form, so both the read in loadUserSalaryConfig and the
    ''' re-query in saveCOnfig go through the same context; an entity it already tracks is updated
    ''' in place by SaveChanges.
    ''' </summary>
    Private db = New tellavel_marketEntities
    Private saved As Boolean = False

    'оформление формы
    Private Function loadForm() As Boolean
        Try
            translateForm(Me, Nothing)

            Me.BackColor = CyvaZa.design.backColor

            setButtonStyle(Me.cmd_save, Nothing, {Me.cmd_bonusConfig, Me.cmd_groupConfig}, Nothing)

            ' The group boxes stay disabled until an employee is picked;
            ' cmo_users_SelectedIndexChanged enables them again.
            For Each GB As GroupBox In {Me.group_fixedSumm, Me.group_fromSaleSumm, Me.group_fromWorkDays}
                GB.Enabled = False
            Next

            Me.cmo_users.Items.Clear()
            Me.cmo_users.Items.AddRange(activeUsers())

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы", ex, True)
            Return False
        End Try
    End Function

    Private Sub cmo_users_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmo_users.SelectedIndexChanged
        ' The reset runs first so a previous employee's values never remain when the new one has
        ' no row or has components switched off.
        resetForm()
        For Each GB As GroupBox In {Me.group_fixedSumm, Me.group_fromSaleSumm, Me.group_fromWorkDays}
            GB.Enabled = Me.cmo_users.SelectedIndex <> -1
        Next
        If Me.cmo_users.SelectedIndex > -1 Then
            loadUserSalaryConfig()
        Else
        End If

    End Sub

    Private Function loadUserSalaryConfig() As Boolean

        Try

            Dim user_id = id_from_active_user(Me.cmo_users.SelectedIndex)

            Dim config = Me.db.salary_config.Where(Function(sc) sc.user_id = user_id).ToList

            ' A row is loaded only when exactly one matches; with zero rows, or more than one, the
            ' controls keep the reset defaults of unchecked and 0.00.
            If config.Count = 1 Then

                With config.First

                    ' Checking a box fires its CheckedChanged handler, which enables the matching
                    ' panel. A stored -1 gives CDec(-1) > 0 = False, so the box stays off and its
                    ' value stays 0.00.
                    Me.chk_salesSum.Checked = CDec(.defaultSalePercent) > 0
                    If Me.chk_salesSum.Checked Then
                        Me.num_defaultSalePercent.Value = .defaultSalePercent
                    End If
                    Me.chk_fixedSum.Checked = CDec(.fixedSum) > 0
                    If Me.chk_fixedSum.Checked Then
                        Me.txt_fixedSum.Text = CDec(.fixedSum).ToString("N2")
                    End If
                    Me.chk_workDays.Checked = CDec(.sumForDay) > 0
                    If Me.chk_workDays.Checked Then
                        Me.txt_sumForSay.Text = CDec(.sumForDay).ToString("N2")
                    End If

                End With

            Else
                Debug.WriteLine("Настроек в базе для этого сотрудника еще нет")
            End If

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки настроек ЗП для сотрудника", ex, True)
            Return False
        End Try

    End Function

    Private Sub cmd_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_save.Click

        If Me.saveCOnfig Then
            ' The name is read before the selection is cleared, because after SelectedIndex = -1
            ' the combo text no longer names the employee.
            Dim userName = Me.cmo_users.Text
            Me.resetForm()
            ' Setting the index raises SelectedIndexChanged, which resets the controls again and
            ' disables the group boxes.
            Me.cmo_users.SelectedIndex = -1
            showNotification("Настройки сохранены", "Настройки заработной платы для сотрудника " & userName & " успешно сохранены", 10, False)
        End If

    End Sub

    Private Function resetForm() As Boolean
        Try
            ' Unchecking also fires each CheckedChanged handler; the panels are then disabled
            ' explicitly as well.
            Me.chk_fixedSum.Checked = False
            Me.chk_salesSum.Checked = False
            Me.chk_workDays.Checked = False

            Me.panel_fromSaleSum.Enabled = False
            Me.panel_fromDays.Enabled = False
            Me.panel_fixedSum.Enabled = False

            Me.num_defaultSalePercent.Value = 0
            Me.txt_fixedSum.Text = 0.ToString("N2")
            Me.txt_sumForSay.Text = 0.ToString("N2")
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка очистки формы", ex, True)
            Return False
        End Try
    End Function

    Private Function saveCOnfig() As Boolean

        Try

            ' A failed check returns False without touching the database, so cmd_save_Click leaves
            ' the form as it is.
            If Not Me.checkData Then Return False

            Dim user_id = id_from_active_user(Me.cmo_users.SelectedIndex)
            Dim config = Me.db.salary_config.Where(Function(sc) sc.user_id = user_id).ToList

            ' A new row is built when none exists; otherwise the first matching row is changed.
            Dim uConfig = If(config.Count = 0, New salary_config, config.First)

            With uConfig
                .user_id = user_id
                ' -1 marks a component as off. For example, an unchecked fixed sum is saved as -1
                ' and reloads as an unchecked box.
                .defaultSalePercent = If(Me.chk_salesSum.Checked, Me.num_defaultSalePercent.Value, -1D)
                .fixedSum = If(Me.chk_fixedSum.Checked, CDec(Me.txt_fixedSum.Text), -1D)
                .sumForDay = If(Me.chk_workDays.Checked, CDec(Me.txt_sumForSay.Text), -1D)

                If config.Count = 0 Then
                    ' Only a new entity has to be added; an existing one is already tracked by db.
                    Me.db.salary_config.Add(uConfig)
                Else
                End If

                Me.db.SaveChanges()

            End With

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка сохранения настроек ЗП", ex, True)
            Return False
        End Try

    End Function

    Private Sub chk_salesSum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_salesSum.CheckedChanged
        Me.panel_fromSaleSum.Enabled = Me.chk_salesSum.Checked
    End Sub

    Private Sub frm_salaryConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.loadForm()
        Me.resetForm()
    End Sub

    Private Sub chk_workDays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_workDays.CheckedChanged
        Me.panel_fromDays.Enabled = Me.chk_workDays.Checked
    End Sub

    Private Sub chk_fixedSum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_fixedSum.CheckedChanged
        Me.panel_fixedSum.Enabled = Me.chk_fixedSum.Checked
    End Sub

    Private Function checkData() As Boolean
        If Me.cmo_users.SelectedIndex = -1 Then
            MessageBox.Show("Необходимо выбрать сотрудника", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        ' Both text boxes are checked even when their checkbox is off; in that case they hold 0.00
        ' from resetForm.
        Return checkNumericFields({Me.txt_fixedSum, Me.txt_sumForSay}, True)
    End Function

    Private Sub txt_sumForSay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_sumForSay.KeyPress, txt_fixedSum.KeyPress
        ' One handler serves both sum boxes. Setting Handled to the helper's result suppresses the
        ' keystroke when the helper returns True.
        e.Handled = CheckValues.numericInTextbox(sender, e, 9, False, 2)
    End Sub

    Private Sub cmd_groupConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_groupConfig.Click
        If Me.cmo_users.SelectedIndex = -1 Then
            MessageBox.Show("Необходимо выбрать сотрудника для настройки. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim user_id = id_from_active_user(Me.cmo_users.SelectedIndex)
            Dim cfrm = New frm_salaryGroupsList(user_id)
            ' ShowDialog blocks this form until the dialog closes.
            cfrm.ShowDialog()
        End If
    End Sub

    Private Sub cmd_bonusConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_bonusConfig.Click
        If Me.cmo_users.SelectedIndex = -1 Then
            MessageBox.Show("Необходимо выбрать сотрудника для настройки. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim user_id = id_from_active_user(Me.cmo_users.SelectedIndex)
        Dim cfrm = New frm_salaryBonusList(user_id)
        cfrm.ShowDialog()
    End Sub
End Class
End Namespace
