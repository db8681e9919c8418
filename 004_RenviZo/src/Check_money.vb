Namespace RenviZo
''' <summary>
''' Пересчет наличных в кассе: кассир вводит фактическую сумму, в NalCheck_log пишется сумма по данным
''' программы и фактическая (журнал frm_checkMoneyLog), и сумма в ящике становится фактической.
''' </summary>
Public Class Check_money

    ''' <summary>
    ''' Set to True only by cmd_ok_Click, after the sum and the cashier have passed its checks.
    ''' reCalcMoney reads it once ShowDialog returns, and records nothing while it is False, as
    ''' happens after Cancel, Escape or the control box.
    ''' </summary>
    Private result As Boolean = False
    ''' <summary>
    ''' reCalcMoney sets this before ShowDialog, so Load can already use it to hide Cancel and the
    ''' control box. FormClosing and the Escape key check it too.
    ''' </summary>
    Private allowCancel As Boolean = True

    ''' <summary>
    ''' Открывает пересчет. canCancel = False (пересчет в начале смены) прячет "Отмена": окно
    ''' закрывается только записью пересчета.
    ''' </summary>
    Public Shared Sub reCalcMoney(canCancel As Boolean)
        Try
            ' A form shown with ShowDialog stays undisposed after it closes, so its fields can
            ' still be read below. The Using block disposes of it once the result has been
            ' recorded.
            Using f As New Check_money
                f.allowCancel = canCancel
                f.ShowDialog()
                If Not f.result Then Exit Sub

                ' cmd_ok_Click only allows a non-empty value that passed the numeric check. The
                ' KeyPress filter types the current culture's decimal separator, which CDec also
                ' parses, so "1234,50" in a comma culture gives 1234.50.
                Dim nal As Decimal = CDec(f.txt_realSumm.Text)
                ' Без сотрудников в базе (cmo_user пуст) пересчет записывается без сотрудника.
                Dim userId As Integer = If(f.cmo_user.Items.Count = 0, defs.authUserId_allOk, id_from_active_user(f.cmo_user.SelectedIndex))
                Dim done As Boolean
                ' A client passes the recount to the server, which keeps the drawer; otherwise it
                ' is written locally for section -1, the till of this machine.
                If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                    done = TellavelClient.sendCheckMoneyToServer(nal, userId)
                Else
                    done = writeRecalcResulToBD(nal, userId, -1)
                End If
                ' done is False whenever the send or the write failed, so the cashier sees the
                ' error box and the drawer sum is left unchanged.
                If done Then
                    showNotification("TELLAVEL.Market - " & f.Text, "Пересчет записан. В кассе: " & nal.ToString("N2"), 5, False)
                Else
                    MessageBox.Show("Пересчет наличных не записан.", "TELLAVEL.Market - " & f.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Using
        Catch ex As Exception
            frm_errorMsg.error("Ошибка пересчета наличных", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Записывает пересчет отдела sectionId (-1 - касса этой машины): в NalCheck_log сумма в ящике до
    ''' пересчета (need_summ) и фактическая nal (real_summ) от сотрудника userId, затем сумма в ящике
    ''' становится nal. Под Main.lockObj, как записи снятий и внесений.
    ''' </summary>
    Public Shared Function writeRecalcResulToBD(ByVal nal As Decimal, ByVal userId As Integer, Optional ByVal sectionId As Integer = -1) As Boolean
        Try
            SyncLock Main.lockObj
                ' Reading the program's sum inside the lock keeps it from changing between the
                ' read, the log row and the overwrite. For example, if the program holds 5000.00
                ' and the cashier counts 4950.00, the row stores need 5000 and real 4950, and the
                ' box becomes 4950.
                Dim need As Decimal = CyvaZa.main.moneyInBox(sectionId)
                Nlogger.Debug("Пересчет наличных в секции: " & sectionId & " сумма16: " & Hex(need * 100) & " факт16: " & Hex(nal * 100))
                ' When the insert fails, the function returns before moneyInBox is touched, so the
                ' drawer sum never changes without a matching NalCheck_log row.
                If Not SQL.SQLInsertUpdateWithParams("INSERT INTO NalCheck_log (date_time, need_summ, real_summ, section_id, user_id) VALUES (@date_time, @need, @real, @section_id, @user_id)",
                                                     New System.Data.SQLite.SQLiteParameter("@date_time", Now.ToString("yyyy-MM-dd HH:mm:ss")),
                                                     New System.Data.SQLite.SQLiteParameter("@need", need),
                                                     New System.Data.SQLite.SQLiteParameter("@real", nal),
                                                     New System.Data.SQLite.SQLiteParameter("@section_id", sectionId),
                                                     New System.Data.SQLite.SQLiteParameter("@user_id", userId)) Then Return False
                ' This runs only after a successful insert.
                CyvaZa.main.moneyInBox(sectionId) = nal
                Return True
            End SyncLock
        Catch ex As Exception
            ' The error is shown and False is returned, so reCalcMoney takes it as not written.
            frm_errorMsg.error("Ошибка записи пересчета наличных в БД", ex, True)
            Return False
        End Try
    End Function

    Private Sub Check_money_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            BackColor = CyvaZa.design.backColor
            translateForm(Me, lbl_needSumm)
            setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)
            ' Hiding the control box as well as Cancel leaves the user no close button;
            ' FormClosing also blocks the remaining user-initiated closes.
            cmd_cancel.Visible = allowCancel
            ControlBox = allowCancel

            ' На клиенте ящик ведет сервер, поэтому сумма по данным программы здесь не показывается.
            Label1.Visible = CyvaZa.netWork.state <> CyvaZa.netWorkState.client
            lbl_needSumm.Visible = Label1.Visible
            If lbl_needSumm.Visible Then lbl_needSumm.Text = CyvaZa.main.moneyInBox(-1).ToString("N2")

            cmo_user.Items.Clear()
            cmo_user.Items.AddRange(activeUsers())
            ' A single employee is preselected, so the cashier check in cmd_ok_Click passes
            ' without a choice.
            If cmo_user.Items.Count = 1 Then cmo_user.SelectedIndex = 0

            txt_realSumm.Clear()
            txt_realSumm.Select()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке формы пересчета наличных", ex, True)
        End Try
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        If checkNumericFields(New TextBox() {txt_realSumm}, False) = False Then Exit Sub
        If txt_realSumm.TextLength = 0 Then
            showTip("Не указана сумма", "Пересчитайте наличные в кассе и укажите их сумму", txt_realSumm, ToolTipIcon.Error, False, TipPosition.bottom)
            txt_realSumm.Select()
            Exit Sub
        End If
        ' An empty list needs no cashier; reCalcMoney then records defs.authUserId_allOk.
        If cmo_user.SelectedIndex = -1 And cmo_user.Items.Count > 0 Then
            showTip("Не выбран кассир", "Выберите сотрудника, который пересчитал наличные", cmo_user, ToolTipIcon.Error, False, TipPosition.right)
            cmo_user.Select()
            cmo_user.DroppedDown = True
            Exit Sub
        End If
        ' result must be True before Close, or FormClosing would cancel the close when cancelling
        ' is not allowed.
        result = True
        Close()
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Close()
    End Sub

    Private Sub Check_money_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Без отмены окно закрывается только записью пересчета (кроме закрытия программы).
        If Not allowCancel And Not result And e.CloseReason = CloseReason.UserClosing Then e.Cancel = True
    End Sub

    Private Sub txt_realSumm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_realSumm.KeyPress
        ' Allows up to 9 integer digits and 2 decimals with no minus sign, so "123456789,99" is
        ' the longest value accepted.
        e.Handled = numericInTextbox(sender, e, 9, False, 2)
    End Sub

    Private Sub Check_money_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter goes through the same checks as clicking OK.
            cmd_ok.PerformClick()
        ElseIf e.KeyCode = Keys.Escape And allowCancel Then
            ' Escape closes only when cancelling is allowed.
            Close()
        End If
    End Sub

End Class
End Namespace
