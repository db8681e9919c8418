Namespace RenviZo
''' <summary>
''' Внесение наличных в кассу - зеркало снятия (out_money): запись в InputMoney_log, сумма в ящике
''' растет на внесенную сумму, затем внесение фиксируется в ККМ. На клиенте запись делает сервер.
''' </summary>
Public Class frm_moneyInput

    ''' <summary>
    ''' Runs on the OK button and on Ctrl+Enter. The steps go in this order: check the amount,
    ''' authorise, record the deposit on the server or in the local database, register it in the
    ''' KKM, then refresh and close. Each failure before the record exits with the dialog still
    ''' open, so the cashier can correct the amount or try again.
    ''' </summary>
    Private Sub doMoneyInput() Handles cmd_ok.Click
        Try
            If checkNumericFields(New TextBox() {txt_input_summ}, False) = False Then Exit Sub
            ' OrElse keeps CDec away from empty text. Zero and negative sums are refused too: for
            ' example, 0.00 shows the tip and puts the focus back in the field.
            If txt_input_summ.TextLength = 0 OrElse CDec(txt_input_summ.Text) <= 0 Then
                showTip("Не указана сумма", "Необходимо указать сумму, которая будет внесена в кассу", txt_input_summ, ToolTipIcon.Error, False, TipPosition.bottom)
                txt_input_summ.Select()
                Exit Sub
            End If
            Dim inSumm As Decimal = CDec(txt_input_summ.Text)
            Dim inComment As String = txt_comment.Text

            'проверим авторизацию: уровень прав для внесения наличных
            Auth_user.doAuth(frm_usersRules.getLevel(frm_usersRules.actions.actions_inputMoney.ToString), locate.getStr(locate.strs.внесениеНаличности))
            ' A failed or cancelled authorisation leaves before anything is written.
            If Auth_user.authSuccess = False Then Exit Sub
            ' The deposit is recorded under the user who passed this authorisation.
            Dim inUserId As Integer = Auth_user.authUserId

            ' On a client workstation the server writes the record. Elsewhere writeInputMoneyToDB
            ' gets section -1, the cash box of this machine.
            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                If TellavelClient.sendInputMoneyToServer(inSumm, inComment, inUserId) = False Then
                    MessageBox.Show("Произошла ошибка при попытке внесения наличных. Вероятно, не получен ответ от сервера. ",
                                    "TELLAVEL.Market - ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            ElseIf writeInputMoneyToDB(inSumm, inComment, inUserId, -1) = False Then
                MessageBox.Show("Ошибка при внесении наличных. Действие не выполнено!", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Внесение уже записано; ККМ, не принявшая его, только сообщает об этом.
            If CyvaZa.devices.receiptPrinter.isKKm AndAlso inputMoneyInKKM(inSumm) = False Then
                MessageBox.Show("Внесение записано в программе, но не зафиксировано в ККМ.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' Setting DialogResult marks the deposit as done for a caller that opened the form
            ' with ShowDialog. DoEvents lets pending window messages run before the panel and
            ' z-pad are refreshed.
            Me.DialogResult = DialogResult.OK
            Application.DoEvents()

            'обновим строку расчетов в панели и z-блокнот
            panel.lbls_gen(#1/1/1900#, #1/1/1900#)
            Main.add_zip(False, False)
            showNotification("TELLAVEL.Market", locate.getStr(locate.strs.внесено) & ": " & inSumm.ToString("N2"), 5, False)
            Me.Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при внесении наличных", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Записывает внесение в InputMoney_log и добавляет сумму в ящик отдела sectionId (-1 - касса этой
    ''' машины) под Main.lockObj, как writeOutMoneyToDB.
    ''' </summary>
    Public Shared Function writeInputMoneyToDB(ByVal inputSum As Decimal, ByVal inputComment As String, ByVal userId As Integer, Optional ByVal sectionId As Integer = -1) As Boolean
        Try
            ' The log insert and the in-memory box update happen under one lock. Another writer
            ' that takes Main.lockObj therefore cannot run between the two.
            SyncLock Main.lockObj
                Nlogger.Debug("Записываю внесение наличных в секцию: " & sectionId & " сумма16: " & Hex(inputSum * 100))
                ' The date is stored as sortable text and a missing comment becomes an empty
                ' string. A failed insert returns False before the box sum changes, so the box
                ' only grows for deposits that were logged.
                If Not SQL.SQLInsertUpdateWithParams("INSERT INTO InputMoney_log (date_time, summ, comment, user_id, section_id, is_deleted) VALUES (@date_time, @summ, @comment, @user_id, @section_id, 0)",
                                                     New System.Data.SQLite.SQLiteParameter("@date_time", Now.ToString("yyyy-MM-dd HH:mm:ss")),
                                                     New System.Data.SQLite.SQLiteParameter("@summ", inputSum),
                                                     New System.Data.SQLite.SQLiteParameter("@comment", If(inputComment, "")),
                                                     New System.Data.SQLite.SQLiteParameter("@user_id", userId),
                                                     New System.Data.SQLite.SQLiteParameter("@section_id", sectionId)) Then Return False
                ' For example, a box holding 1000 plus a deposit of 250 becomes 1250 for that
                ' section.
                CyvaZa.main.moneyInBox(sectionId) += inputSum 'обновим сумму в ящике
                Return True
            End SyncLock
        Catch ex As Exception
            ' The error is shown here and False is returned, so doMoneyInput also shows its own
            ' failure message.
            frm_errorMsg.error("Ошибка записи в БД информации о внесении", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Внесение наличных в ККМ, выбранную в настройках. Принтеры без денежного ящика ККМ (обычный,
    ''' чековый, ESC/POS) ничего не фиксируют и дают True.
    ''' </summary>
    Public Shared Function inputMoneyInKKM(ByVal summ As Decimal) As Boolean
        Try
            PublicSub.Nlogger.Debug("Внесение в ККМ: " & summ)
            ' The check is repeated because this shared public function can be called without
            ' doMoneyInput's own check.
            If Not CyvaZa.devices.receiptPrinter.isKKm Then Return True
            ' Using disposes the KKM object on every return path, including the early Return
            ' False.
            Using myKkm As New tellavel.devices.kkm.baseKkm(tellavel.devices.kkm.baseKkm.kkmTypes.notSet)
                ' If the connection fails, cashInput is never attempted.
                If myKkm.connect(False).result <> tellavel.devices.kkm.actionResult.results.done Then Return False
                Return myKkm.cashInput(summ).result = tellavel.devices.kkm.actionResult.results.done
            End Using
        Catch ex As Exception
            frm_errorMsg.error("Ошибка внесения наличных в ККМ", ex, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Both refusals below close the form while it is still loading, so no amount can be entered in
    ''' those modes.
    ''' </summary>
    Private Sub frm_moneyInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        translateForm(Me, Nothing)
        setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)

        'нельзя внести наличные, если включена опция ккм на стороне сервера
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client And CyvaZa.devices.receiptPrinter.printOnServer And CyvaZa.devices.receiptPrinter.isKKm Then
            MessageBox.Show("Это действие нельзя выполнить, т.к. включена опция ""Печатать чека на сервере"". " +
                "Выполните действие на сервере.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
            MessageBox.Show("Выполнение данного действия недопустимо в режиме Дом\Офис", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' The fields are cleared on each load, so the form never opens with a previous amount or
        ' comment.
        txt_input_summ.Clear()
        txt_comment.Clear()
        txt_input_summ.Select()
    End Sub

    Private Sub txt_input_summ_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_input_summ.KeyPress
        ' numericInTextbox's result goes to e.Handled, so a key it rejects is not typed into the
        ' field.
        e.Handled = numericInTextbox(sender, e, 7, False, 2)
    End Sub

    Private Sub txt_comment_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_comment.KeyPress
        e.Handled = txt_text(sender, e, 0)
    End Sub

    Private Sub txt_input_summ_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_input_summ.MouseUp
        ' The number pad is offered only on a touch screen with the cafe window visible. An empty
        ' pad result becomes "0", which the OK check then refuses.
        If (CyvaZa.cafe.isTouchScreen = True) And Sens_main.Visible Then
            numboard.ShowBoard(locate.getStr(strs.сумма), False)
            txt_input_summ.Text = If(numboard.txt_pass.Text.Length = 0, "0", numboard.txt_pass.Text)
        End If
    End Sub

    Private Sub txt_comment_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_comment.MouseUp
        If (CyvaZa.cafe.isTouchScreen = True) And Sens_main.Visible Then
            ' The on-screen keyboard result replaces the whole comment rather than appending to
            ' it.
            txt_comment.Text = keyboard.TextFromKeyboard(locate.getStr(strs.комментарий), "", 0)
        End If
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    Private Sub frm_moneyInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only Ctrl+Enter submits the deposit; a plain Enter does nothing here.
        If e.Control And e.KeyCode = Keys.Enter Then
            doMoneyInput()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

End Class
End Namespace
