Namespace RenviZo
''' <summary>
''' Почта через SMTP. Отчеты о работе ставятся в очередь (таблица Mail, send_status 0 - не
''' отправлено, 1 - отправлено), Mail_sender отправляет очередь. Сервер SMTP берется из раздела
''' email файла Local Config.xml: smtpHost (по умолчанию localhost), smtpPort (25), smtpSsl
''' (False), smtpLogin, smtpPass, smtpFrom (адрес отправителя).
''' </summary>
Public Module E_mail

    ''' <summary>
    ''' Stored as mail_from in the queue. Mail_sender passes it on as the sender's display name
    ''' only; the address itself comes from smtpFrom or defaultFromAddress.
    ''' </summary>
    Private Const reportsSenderName As String = "TELLAVEL.Market - отчеты на E-mail"
    ''' <summary>
    ''' Used with Monitor.TryEnter, so a second Mail_sender call returns at once instead of waiting
    ''' and sending the same rows twice.
    ''' </summary>
    Private ReadOnly senderLock As New Object

    ''' <summary>
    ''' Составляет отчет о работе точки за сегодня и ставит его в очередь на каждый адрес из
    ''' настройки отчетов на E-mail (адреса через запятую).
    ''' </summary>
    Public Sub SendReport()
        Try
            ' The list is split on commas, trimmed and stripped of empty entries, so " a@x, ,b@y"
            ' gives two addresses.
            Dim addresses = Split(CyvaZa.remoteControl.emailAddress, ",").Select(Function(a) Trim(a)).Where(Function(a) a.Length > 0).ToList
            If addresses.Count = 0 Then
                PublicSub.Nlogger.Warn("Отчет на E-mail не сформирован: не указан адрес")
                Return
            End If

            ' The fragment starts and ends with a space, so "and" & today & "GROUP BY" still
            ' concatenates into valid SQL. It compares against the local date.
            Dim today As String = " date(date_time)=date('now','localtime') "
            Dim salesCount As Integer = CInt(SQL.SQLSelect("SELECT COUNT(id) FROM sales WHERE is_deleted=0 and" & today).Tables(0).Rows(0)(0))
            ' There is one row per method used today; a method with no payments today gets no row
            ' and does not appear in the table.
            Dim payments As DataTable = SQL.SQLSelect("SELECT method, TOTAL(summ) FROM sales_payments WHERE is_deleted=0 and" & today & "GROUP BY method ORDER BY method").Tables(0)

            Dim total As Decimal = 0
            Dim paymentLines As String = String.Empty
            ' Revenue is the sum of the per-method totals, not a separate query.
            For Each row As DataRow In payments.Rows
                Dim summ As Decimal = CDec(row(1))
                total += summ
                paymentLines &= "<tr><td>" & paymentMethodName(CInt(row(0))) & "</td><td align=""right"">" & summ.ToString("N2") & "</td></tr>"
            Next

            Dim pointName As String = CyvaZa.company.pointName
            Dim subject As String = "Отчет о работе " & pointName & " на " & Now.ToString("dd.MM.yyyy HH:mm")
            ' The point name is HTML-encoded in the body; the subject is plain text and uses it as
            ' it is.
            Dim body As String = "<html><meta http-equiv=""Content-Type"" content=""text/html; charset=UTF-8"" /><body style=""font-family:tahoma,geneva,sans-serif;"">" &
                                 "<h2>Отчет о работе: " & Net.WebUtility.HtmlEncode(pointName) & "</h2>" &
                                 "Дата: " & Now.ToString("dd.MM.yyyy HH:mm") & "<br>" &
                                 "Продаж за сегодня: " & salesCount & "<br>" &
                                 "Выручка: " & total.ToString("N2") & "<br>" &
                                 "В кассе: " & CyvaZa.main.moneyInBox(-1).ToString("N2") & "<br><br>" &
                                 "<table border=1 style=""border-collapse:collapse;""><tr><td><b>Способ оплаты</b></td><td><b>Сумма</b></td></tr>" & paymentLines & "</table>" &
                                 "</body></html>"

            ' Each address gets its own queue row with the same subject and body. send_status 0
            ' leaves it for Mail_sender.
            For Each address As String In addresses
                SQL.SQLInsertUpdateWithParams("INSERT INTO Mail (date_time, mail_from, mail_to, mail_subject, mail_body, mail_attach, send_status) " &
                                              "VALUES (@date_time, @mail_from, @mail_to, @mail_subject, @mail_body, @mail_attach, 0)",
                                              New System.Data.SQLite.SQLiteParameter("@date_time", Now.ToString("yyyy-MM-dd HH:mm:ss")),
                                              New System.Data.SQLite.SQLiteParameter("@mail_from", reportsSenderName),
                                              New System.Data.SQLite.SQLiteParameter("@mail_to", address),
                                              New System.Data.SQLite.SQLiteParameter("@mail_subject", subject),
                                              New System.Data.SQLite.SQLiteParameter("@mail_body", body),
                                              New System.Data.SQLite.SQLiteParameter("@mail_attach", String.Empty))
            Next
            PublicSub.Nlogger.Debug("Отчет на E-mail поставлен в очередь, адресов: " & addresses.Count)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка подготовки отчета на E-mail", ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Отправляет письма из очереди по порядку. На первой ошибке останавливается и увеличивает
    ''' счетчик неудачных попыток главного окна (mailSendTryCount), после удачной отправки счетчик
    ''' сбрасывается. Запускается в отдельном потоке; пока идет одна отправка, вторая не начинается.
    ''' </summary>
    Public Sub Mail_sender()
        ' When another send is running, this returns without touching the queue.
        If Not Threading.Monitor.TryEnter(senderLock) Then Return
        Try
            ' Ordering by id sends the oldest letters first.
            Dim ds As DataSet = SQL.SQLSelect("SELECT id, mail_from, mail_to, mail_subject, mail_body, mail_attach FROM Mail WHERE send_status=0 ORDER BY id")
            ' This Return is inside Try, so Finally still releases the lock.
            If IsNothing(ds) OrElse ds.Tables(0).Rows.Count = 0 Then Return

            Dim failed As Boolean = False
            ' Each letter is marked sent on its own, so a later run never resends it. For queue
            ' ids 4, 5 and 6, if 5 fails, 4 becomes 1, 5 and 6 stay 0, and the counter goes up by
            ' one.
            For Each row As DataRow In ds.Tables(0).Rows
                If sendMail(row("mail_to").ToString, row("mail_subject").ToString, row("mail_body").ToString, row("mail_attach").ToString, row("mail_from").ToString) Then
                    SQL.SQLInsertUpdateWithParams("UPDATE Mail SET send_status=1 WHERE id=@id", New System.Data.SQLite.SQLiteParameter("@id", CInt(row("id"))))
                Else
                    failed = True
                    Exit For
                End If
            Next

            ' If the main window is not open, the counter is left as it is.
            Dim mainForm As Main = Application.OpenForms.OfType(Of Main)().FirstOrDefault
            ' A run with no failure resets the counter to 0.
            If Not IsNothing(mainForm) Then mainForm.mailSendTryCount = If(failed, mainForm.mailSendTryCount + 1, 0)
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка отправки очереди писем")
        Finally
            Threading.Monitor.Exit(senderLock)
        End Try
    End Sub

    ''' <summary>
    ''' Отправляет письмо сразу. False, если отправить не удалось (ошибка пишется в лог).
    ''' </summary>
    ''' <param name="mailTo">Адрес получателя (несколько - через запятую)</param>
    ''' <param name="attach">Путь к вложению, пустая строка - без вложения</param>
    ''' <param name="fromName">Имя отправителя</param>
    Public Function sendMail(mailTo As String, subject As String, body As String, attach As String, fromName As String) As Boolean
        Try
            ' The address comes from smtpFrom, or from defaultFromAddress when that is not set;
            ' fromName is only the display name.
            send(smtpSetting("smtpFrom", defaultFromAddress), fromName, mailTo, subject, body, attach)
            PublicSub.Nlogger.Debug("Письмо отправлено на " & mailTo & ": " & subject)
            Return True
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Не удалось отправить письмо на " & mailTo)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Отправляет письмо в ящик fromMail от его же имени (обращение в поддержку). Ошибка
    ''' отправки передается вызывающему.
    ''' </summary>
    Public Sub sendMail_viaSMTP(fromMail As String, subject As String, body As String, attach As String)
        ' Unlike sendMail, nothing is caught here, so the caller receives any send error.
        send(fromMail, String.Empty, fromMail, subject, body, attach)
        PublicSub.Nlogger.Debug("Письмо отправлено на " & fromMail & ": " & subject)
    End Sub

    Private Sub send(fromAddress As String, fromName As String, mailTo As String, subject As String, body As String, attach As String)
        ' CInt on the port setting throws for a non-number; sendMail turns that into False.
        Using client As New Net.Mail.SmtpClient(smtpSetting("smtpHost", "localhost"), CInt(smtpSetting("smtpPort", "25")))
            client.EnableSsl = CBool(smtpSetting("smtpSsl", "False"))
            Dim login As String = smtpSetting("smtpLogin", String.Empty)
            ' Without a login, the client sends no credentials.
            If login.Length > 0 Then client.Credentials = New Net.NetworkCredential(login, smtpSetting("smtpPass", String.Empty))
            Using message As New Net.Mail.MailMessage
                ' UTF-8 display-name encoding keeps a Cyrillic sender name readable.
                message.From = New Net.Mail.MailAddress(fromAddress, fromName, System.Text.Encoding.UTF8)
                ' MailAddressCollection.Add accepts a comma-separated list, so one call can add
                ' several recipients.
                message.To.Add(mailTo)
                message.Subject = subject
                message.SubjectEncoding = System.Text.Encoding.UTF8
                message.Body = body
                message.BodyEncoding = System.Text.Encoding.UTF8
                message.IsBodyHtml = True
                ' A path to a file that cannot be opened throws, and the letter is not sent.
                If Not String.IsNullOrEmpty(attach) Then message.Attachments.Add(New Net.Mail.Attachment(attach))
                client.Send(message)
            End Using
        End Using
    End Sub

    Private Function defaultFromAddress() As String
        Dim login As String = smtpSetting("smtpLogin", String.Empty)
        ' A login containing "@" is used as the address; otherwise the address is built from the
        ' host, so with no settings at all it becomes "market@localhost".
        Return If(login.Contains("@"), login, "market@" & smtpSetting("smtpHost", "localhost"))
    End Function

    Private Function smtpSetting(key As String, defaultValue As String) As String
        ' A missing setting (errValue) and an empty one both fall back to defaultValue.
        Dim res As String = CyvaZa.getSetup("email", key, "Local Config.xml")
        Return If(res = CyvaZa.errValue OrElse res.Length = 0, defaultValue, res)
    End Function

    Private Function paymentMethodName(method As Integer) As String
        Select Case method
            Case entity.paymentMerhods.cash : Return "Наличные"
            Case entity.paymentMerhods.card : Return "Банковская карта"
            Case entity.paymentMerhods.nonCash : Return "Безналичный расчет"
            Case entity.paymentMerhods.bonus : Return "Бонусы"
            Case entity.paymentMerhods.ceritificate : Return "Сертификаты"
            ' Unknown method numbers are shown by their number rather than skipped, so the table
            ' still adds up to the revenue.
            Case Else : Return "Способ " & method
        End Select
    End Function

End Module
End Namespace
