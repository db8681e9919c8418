Namespace RenviZo
Public Class out_money
    ''' <summary>
    ''' Runs a cash withdrawal from the till, and is also reached by Ctrl+Enter from
    ''' out_money_KeyDown. The steps run in a fixed order: field validation, the fiscal-register
    ''' cash check, user authorisation, then the register and database writes. Each failed step
    ''' leaves with Exit Sub before anything later runs, so nothing is recorded until all checks
    ''' have passed.
    ''' </summary>
    Private Sub doMoneyOut() Handles Button1.Click
        Try


            'получим все параметры из формы
            If checkNumericFields(New TextBox() {txt_out_summ}, False) = False Then
                Exit Sub
            End If

            'проверяем заполненность обязательных
            If txt_out_summ.TextLength = 0 Then
                showTip("Не указана сумма", "Необходимо указать сумму, которая будет снята из кассы", txt_out_summ, ToolTipIcon.Error, False, TipPosition.bottom)
                txt_out_summ.Select()
                Exit Sub
            End If
            If cmo_category.SelectedIndex = -1 Then
                showTip("Не указана категория", "Необходимо выбрать категорию расходов", cmo_category, ToolTipIcon.Error, False, TipPosition.right)
                cmo_category.Select()
                cmo_category.DroppedDown = True
                Exit Sub
            End If
            If cmo_user.SelectedIndex = -1 Then
                showTip("Не выбран сотрудник", "Необходимо выбрать сотрудника, которому" & vbNewLine & "производится выдача наличных", cmo_user, ToolTipIcon.Error, False, TipPosition.right)
                cmo_user.Select()
                cmo_user.DroppedDown = True
                Exit Sub
            End If


            ' CType parses the text using the current culture.
            Dim in_outSumm As Decimal =
                CType(txt_out_summ.Text, Decimal)

            'проверяем принтер, есть ли в нем сумма для вывода
            Dim doPrinterOut As Boolean = True

            ' The register is queried only when the non-fiscal option is off and the printer is a
            ' fiscal register. Otherwise doPrinterOut is cleared and the withdrawal is recorded in
            ' the program alone. Because And is used rather than AndAlso, both operands are
            ' evaluated.
            If chk_nonFiscalOut.Checked = False And CyvaZa.devices.receiptPrinter.isKKm Then                'Снятие не фиксируется из принтера
                Dim kkmSumm As Decimal = kkmPrinters.getSummInKKM                           'проверим нет ли в выемке запрещающей пометки '-1'
                ' A reading of -1 skips the comparison. Example: withdrawing 500 with 300 in the
                ' register shows the warning and clears doPrinterOut, but the program-side
                ' withdrawal still goes ahead. With -1, the register is used whatever the amount.
                If (in_outSumm > kkmSumm) And (kkmSumm <> -1) Then
                    Dim msgTxt As String =
                        "Наличных в ККМ недостаточно для снятия. Наличных в ККМ: " + kkmSumm.ToString("N2") + vbNewLine +
                        vbNewLine + "Снятие будет зафиксировано в программе, но не будет зафиксировано в ККМ."
                    MessageBox.Show(msgTxt, "TELLAVEL.Market - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    doPrinterOut = False
                End If
            Else 'не печатаем в ККМ
                doPrinterOut = False
            End If

            'проверим авторизацию
            Auth_user.doAuth(0, "unknown")
            If Auth_user.authSuccess = False Then Exit Sub

            'выполним снятие наличных
            Dim in_outCat As Integer = SQL.SQLSelect("SELECT id FROM outMoney_categories WHERE is_deleted=0 ORDER by id").Tables(0).Rows(cmo_category.SelectedIndex)(0) 'получим Id категории выбранной строки
            Dim in_outComment As String = txt_comment.Text
            ' The employee id is likewise looked up by the cmo_user index, which was filled from
            ' activeUsers() in out_money_Load.
            Dim in_forUserId As Integer = id_from_active_user(cmo_user.SelectedIndex)
            Dim in_authUserId As Integer = Auth_user.authUserId

            'если выбрана касса HELPmicro, то выемка на стороне ККМ
            'выполняем в ККМ
            If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.helpMicro Then
                If doPrinterOut = True Then
                    Dim out_success As Boolean = kkmPrinters.outMoneyFromKKM(in_outSumm)
                    If out_success = False Then
                        Nlogger.Debug("Выемка на ККМ не выполнена, в БД запись не производится")
                        Exit Sub
                    End If
                End If
            End If

            'записываем в БД
            'сообщим на сервер
            If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
                If TellavelClient.sendOutMoneyToServer(in_outSumm, in_outComment, in_outCat, in_forUserId, in_authUserId) = False Then
                    MessageBox.Show("Произошла ошибка при попытке снятия наличных. Вероятно, не получен ответ от сервера. ",
                                    "TELLAVEL.Market - ошибка", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Else 'выполняем непосредственно запись данных о выемке в БД
                If writeOutMoneyToDB(in_outSumm, in_outComment, in_outCat, in_forUserId, in_authUserId) = False Then
                    MessageBox.Show("Ошибка при снятии наличных. Действие не выполнено!",
                                    "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If 'сервер\клиент


            'выполняем в ККМ
            'если касса не Квазар, то выполняем в ККМ здесь
            If CyvaZa.devices.receiptPrinter.type <> CyvaZa.devices.receiptPrinter.types.helpMicro Then
                If doPrinterOut = True Then
                    kkmPrinters.outMoneyFromKKM(in_outSumm)
                End If
            End If

            ' The form is hidden rather than closed: DialogResult ends the dialog without disposing it
            ' (under Mono, Hide() would leave the window beneath disabled).
            Me.DialogResult = DialogResult.OK
            ' DoEvents processes pending window messages, so the dialog's dismissal takes effect
            ' before the panel, Main.add_zip and notification refreshes below run.
            Application.DoEvents()

            'обновим строку расчетов в панели
            panel.lbls_gen(#1/1/1900#, #1/1/1900#)
            'добавим строку z-блокнота
            Main.add_zip(False, False)
            'выведем сообщение об успешном снятии
            showNotification("TELLAVEL.Market", getMsg(stringsForMsgs.выУспешноСнялиНаличныеИзКассы), 5, False)

        Catch ex As Exception
            Dim msg As String =
                "Ошибка при снятии наличных"
            ' Any exception in the steps above is shown through frm_errorMsg; steps that already
            ' ran are not undone.
            frm_errorMsg.[error](msg, ex, True)
        End Try
    End Sub 'doMoneyOut()

    'непосредственно записывает данные о выемке в БД и изменяет сумму в ящике
    Public Shared Function writeOutMoneyToDB(ByVal outSum As Decimal, ByVal outComment As String, ByVal outCategoryId As Integer,
                                             ByVal forUserId As Integer, ByVal userId As Integer, Optional ByVal sectionId As Integer = -1) As Boolean
        ' Returns True once the balance is reduced and the log row inserted. Returns False if
        ' either step throws, after the error has been shown.
        Try
            ' Main.lockObj serialises the in-memory balance change and the INSERT against other
            ' code holding the same lock. Returning from inside SyncLock still releases it.
            SyncLock Main.lockObj
                ' The log line records the amount multiplied by 100, in hexadecimal.
                Nlogger.Debug("Записываю изъятие наличных в секцию: " & sectionId & " сумма16: " & Hex(outSum * 100))
                ' moneyInBox is indexed by section, and callers that omit sectionId, such as
                ' doMoneyOut, use -1. Example: a balance of 1000 in section -1 becomes 750 after
                ' withdrawing 250.
                CyvaZa.main.moneyInBox(sectionId) -= outSum 'обновим сумму в ящике
                ' Single quotes in the comment are doubled so the text stays inside its SQL
                ' literal. The other values are numbers, with the date and the sum formatted by
                ' dateSQL and SummSQL.
                Dim sqlQuery As String = "INSERT INTO OutMoney_log ( date_time, summ, for_user, cat_id, comment, user_id, section_id) VALUES ( " &
                    dateSQL(Now) & ", " & SummSQL(outSum) & "," & forUserId & ", " & outCategoryId & ",'" & Replace(outComment, "'", "''") & "'," & userId & ", " & sectionId & ")"
                SQLInsertUpdate(sqlQuery, True)
                Return True 'выемка успешно записана
            End SyncLock 'Main.lockObj

        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка записи в БД информации о снятии", ex, True)
            Return False
        End Try

    End Function 'writeOutMoneyToDB()

    Private Sub out_money_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        txt_out_summ.Focus()
    End Sub 'out_money_Activated

    ''' <summary>
    ''' Load can close the form before it is shown when withdrawals are not allowed. Otherwise it
    ''' fills both combo boxes and resets the inputs.
    ''' </summary>
    Private Sub out_money_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        translateForm(Me, Nothing)

        'дизайн кнопок
        setButtonStyle(Button1, cmd_cancel, Nothing, Nothing)

        Try
            'нельзя снять наличные, если включена опция ккм на стороне сервера
            If CyvaZa.netWork.state = CyvaZa.netWorkState.client And CyvaZa.devices.receiptPrinter.printOnServer And CyvaZa.devices.receiptPrinter.isKKm Then
                MessageBox.Show("Это действие нельзя выполнить, т.к. включена опция ""Печатать чека на сервере"". " +
                    "Выполните действие на сервере.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
                Exit Sub
            End If

            'снятие наличных недоступно в режиме ДОМ/ОФИС
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                MessageBox.Show("Выполнение данного действия недопустимо в режиме Дом\Офис",
                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
                Exit Sub
            End If

            ' The section picker stays hidden. doMoneyOut does not read it and writes with the
            ' default section -1.
            lbl_section.Visible = False
            cmo_section.Visible = False

            'заполним форму работниками
            cmo_user.Items.Clear()
            cmo_user.Items.AddRange(activeUsers())
            'если активный пользователь один, то выберем его по умолчанию
            If cmo_user.Items.Count = 1 Then
                cmo_user.SelectedIndex = 0
            End If

            'заполним форму категориями
            cmo_category.Items.Clear()
            ' The filter and ORDER BY here must stay identical to the id lookup in doMoneyOut,
            ' which maps the selected index back to a row.
            Dim tbl As DataTable = SQL.SQLSelect("SELECT name FROM outMoney_categories WHERE is_deleted=0 ORDER by Id ").Tables(0)
            For Each row As DataRow In tbl.Rows
                cmo_category.Items.Add(row(0).ToString)
            Next
            'если вариант снятия один, то подставим его
            If cmo_category.Items.Count = 1 Then
                cmo_category.SelectedIndex = 0
            End If

            txt_comment.Clear()
            txt_out_summ.Clear()

            chk_nonFiscalOut.Visible = False
            chk_nonFiscalOut.Checked = False
            ' The non-fiscal checkbox is offered only for mgtKKM and helpMicro registers that
            ' allow non-fiscal documents, with its default taken from settings. For every other
            ' setup it stays hidden and unchecked, so doMoneyOut's choice then depends only on
            ' isKKm.
            If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM Or
                CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.helpMicro Then
                If CyvaZa.devices.receiptPrinter.allowPrintNonFiscalDocumnt Then
                    chk_nonFiscalOut.Visible = True
                    chk_nonFiscalOut.Checked = CyvaZa.devices.receiptPrinter.printNonFiscalDocumentOnDefault
                End If
            End If

        Catch ex As Exception
            Dim msg As String =
                "Ошибка при загрузке формы снятий"
            frm_errorMsg.[error](msg, ex, True)
        End Try

    End Sub 'Load

    ''' <summary>
    ''' On entering the field, an existing value is rewritten with two decimals and no digit
    ''' grouping. For example, 1500 becomes 1500.00 with the culture's decimal separator, leaving
    ''' plain digits to edit.
    ''' </summary>
    Private Sub txt_out_summ_GotFocus(sender As Object, e As EventArgs) Handles txt_out_summ.GotFocus
        Try
            If txt_out_summ.TextLength > 0 Then
                'получим все параметры из формы
                If checkNumericFields(New TextBox() {txt_out_summ}, True) = False Then
                    Exit Sub
                End If
                txt_out_summ.Text = FormatNumber(txt_out_summ.Text, 2, TriState.True, TriState.UseDefault, TriState.False)
            End If

        Catch ex As Exception

        End Try
    End Sub 'txt_out_summ_GotFocus

    Private Sub txt_out_summ_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_out_summ.KeyPress
        ' The helper's result is assigned to e.Handled; True discards the typed character.
        e.Handled = numericInTextbox(sender, e, 7, False, 2)
    End Sub 'txt_out_summ_KeyPress

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub 'cmd_cancel_Click


    ''' <summary>
    ''' On leaving the field, a valid value is reformatted with -1 decimals and with grouping left
    ''' to the regional defaults. An invalid value is left unformatted.
    ''' </summary>
    Private Sub txt_out_summ_LostFocus(sender As Object, e As EventArgs) Handles txt_out_summ.LostFocus
        Try

            'проверяем вводимое значение - приведем к правильному
            'есть ли ошибка ввода?
            If checkNumericFields(New TextBox() {txt_out_summ}, True) = False Then
                Exit Sub
            End If

            If txt_out_summ.TextLength > 0 Then
                txt_out_summ.Text =
                    FormatNumber(txt_out_summ.Text, -1, TriState.UseDefault,
                                 TriState.UseDefault, TriState.UseDefault)
            End If

        Catch ex As Exception
            Dim msg As String =
                "Ошибка при потере фокуса"
            ' Errors here are only logged, not shown.
            Nlogger.Error(ex, msg)
        End Try



    End Sub 'txt_out_summ_LostFocus
    Private Sub txt_out_summ_TextChanged(sender As Object, e As EventArgs) Handles txt_out_summ.TextChanged
        Try

        Catch ex As Exception
            Dim msg As String =
                "Ошибка при изменении суммы"
            frm_errorMsg.[error](msg, ex, True)
        End Try
    End Sub


    Private Sub txt_comment_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_comment.KeyPress
        e.Handled = txt_text(sender, e, 0)
    End Sub

    Private Sub txt_out_summ_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_out_summ.MouseUp
        ' On a touch screen with Sens_main visible, the amount comes from the on-screen number
        ' pad. An empty entry writes 0, so the field is not left blank.
        If (CyvaZa.cafe.isTouchScreen = True) And Sens_main.Visible Then
            numboard.ShowBoard(locate.getStr(strs.сумма), False)
            If numboard.txt_pass.Text.Length = 0 Then
                txt_out_summ.Text = "0"
            Else
                txt_out_summ.Text = numboard.txt_pass.Text
            End If

        End If
    End Sub

    Private Sub txt_comment_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_comment.MouseUp
        If (CyvaZa.cafe.isTouchScreen = True) And Sens_main.Visible Then
            ' The comment is replaced wholesale by the on-screen keyboard's result.
            txt_comment.Text = keyboard.TextFromKeyboard(locate.getStr(strs.комментарий), "", 0)
        End If
    End Sub

    Private Sub out_money_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Enter runs the same withdrawal as Button1, and Escape closes the form without
        ' saving.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.Enter 'ctrl + Enter
                    doMoneyOut()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    Me.Close()
            End Select
        End If
    End Sub 'out_money_KeyDown
End Class 'out_money
End Namespace
