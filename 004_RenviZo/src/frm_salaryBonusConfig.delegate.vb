' Form for creating or editing one salary bonus rule, made of a sum and a percent tied to a user.
' The constructor stores the user and rule ids and fills the controls from the stored rule, where
' -1 means a new rule. The save button validates the sum, then writes the rule through the form's
' shared data context and closes only on success.
Namespace RenviZo
Public Class frm_salaryBonusConfig

    ''' <summary>
    ''' One context per form instance, used both to load the rule and to save it.
    ''' </summary>
    Private db = New tellavel_marketEntities
    Private userId As Integer
    Private bonusRuleId As Integer

    Private Sub frm_salaryBonusConfig_Load(sender As Object, e As EventArgs) Handles Me.Load
        'фон
        Me.BackColor = CyvaZa.design.backColor
        '---
        locate.translateForm(Me, Nothing)
        '---
        formsDesign.setButtonStyle(Me.cmd_save, Me.cmd_cancel, Nothing, Nothing)
    End Sub

    Public Sub New(ByVal userId As Integer, ByVal bonusRuleId As Integer)
        ' InitializeComponent must run before loadBonusInfo, because loading writes into txt_summ
        ' and num_percent.
        Me.InitializeComponent()

        Me.userId = userId
        Me.bonusRuleId = bonusRuleId

        If Not loadBonusInfo() Then MessageBox.Show("Не удалось загрузить данные", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Function loadBonusInfo() As Boolean
        Try
            ' A new rule has nothing to load, so the controls keep their designer defaults and
            ' loading counts as success.
            If Me.bonusRuleId = -1 Then Return True

            Dim rule = db.salary_bonusConfig _
                        .Where(Function(r)
                                   Return r.id = Me.bonusRuleId
                               End Function) _
                        .First

            ' N2 formats with the current culture, e.g. 1500 becomes "1,500.00" under an English
            ' culture.
            Me.txt_summ.Text = CDec(rule.sum).ToString("N2")
            ' Value throws if percent lies outside the control's Minimum–Maximum range, which also
            ' ends in False.
            Me.num_percent.Value = rule.percent

            Return True
        Catch ex As Exception
            RenviZo.frm_errorMsg.error("", ex, False)
            Return False
        End Try
    End Function

    Private Function saveRule() As Boolean
        Try
            Dim rule
            If Me.bonusRuleId = -1 Then
                ' -1 is a new rule: it is added and written by SaveChanges below.
                rule = New salary_bonusConfig
                db.salary_bonusConfig.Add(rule)
            Else
                rule = db.salary_bonusConfig _
                        .Where(Function(r)
                                   Return r.id = Me.bonusRuleId
                               End Function) _
                        .First
            End If

            ' CDec parses with the current culture; cmd_save_Click checks the text before this
            ' runs.
            rule.sum = CDec(txt_summ.Text)
            rule.percent = Me.num_percent.Value
            rule.user_id = Me.userId
            ' Every saved rule is marked as not deleted, even one that was deleted before.
            rule.is_deleted = 0

            ' A single SaveChanges writes either the insert or the update; on an exception the
            ' form stays open.
            db.SaveChanges()

            Return True
        Catch ex As Exception
            RenviZo.frm_errorMsg.error("", ex, False)
            Return False
        End Try
    End Function

    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
        'проверим точность ввода для суммы
        If Not checkNumericFields(New TextBox() {Me.txt_summ}, False) Then Return

        'проверка на пустые поля
        If Me.txt_summ.Text.Length = 0 Then
            showTip("Не указана сумма", "Введите значение суммы, за которую будет начисляться премиальные", Me.txt_summ, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
            Return
        End If

        ' The form closes only after a successful save, so the entered values survive a failed
        ' attempt.
        If saveRule() Then
            Me.Close()
        Else
            MessageBox.Show("Не удалось сохранить запись", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
