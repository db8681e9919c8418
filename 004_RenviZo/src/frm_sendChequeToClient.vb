' A modal dialog that asks where to send a client's electronic receipt and returns that address.
' _show looks up the client, fills the name, phone and email labels, pre-fills the target field,
' and waits on ShowDialog. sendCheque checks the entered text and stores it in strToSEnd, which
' _show returns once the form closes. Cancel and Escape close the form without setting strToSEnd,
' so the caller gets an empty string.
Imports RenviZo.formsDesign
Imports RenviZo.tellavel.db
Namespace RenviZo
Public Class frm_sendChequeToClient
    ''' <summary>
    ''' _show clears this on every call, and only sendCheque sets it after the address passes the
    ''' checks.
    ''' </summary>
    Dim strToSEnd As String

#Region "Mainform"
    Private Sub frm_sendChequeToClient_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        translateForm(Me, lbl_clientEmail, lbl_clientName, lbl_clientPhone, txt_addressToSend)
        Me.BackColor = CyvaZa.design.backColor
        formsDesign.setButtonStyle(cmd_send, cmd_cancel, Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' просто показывает форму
    ''' </summary>
    ''' <param name="clientId"></param>
    ''' <returns>Возвращает строку на которую должон отправится чек если все О.К</returns>
    ''' <remarks></remarks>
    Public Function _show(clientId As Integer) As String
        strToSEnd = String.Empty
        ' Both early exits return an empty string without showing the dialog: one when digital
        ' receipts are disabled, the other for the unknown-buyer id -1.
        If CyvaZa.devices.receiptPrinter.noSendDigitalCheque Then
            'если функция отправки электронных чеков отключена в конфиге то скрываем форму
            PublicSub.Nlogger.Debug("Отправка электронного чека отключена в настройках")
            Return String.Empty
        End If
        If clientId = -1 Then
            'если неизвестный покупатель задан то не пытаемся его искать в БД
            Return String.Empty
        End If

        Dim clnt As clientsAndGroups.client = clientsAndGroups.client.getClientById(clientId)
        lbl_clientName.Text = clnt.name
        lbl_clientPhone.Text = clnt.phone
        lbl_clientEmail.Text = clnt.email
        ' Email wins over phone for the pre-filled address, and the phone is normalized first.
        If lbl_clientEmail.Text.Length > 0 Then
            txt_addressToSend.Text = lbl_clientEmail.Text
        Else
            If lbl_clientPhone.Text.Length > 0 Then
                txt_addressToSend.Text = clearPhone(lbl_clientPhone.Text)
            End If
        End If
        ' This blocks until the form closes, so the return value reflects what the buttons or keys
        ' did.
        ShowDialog()
        Return strToSEnd
    End Function

    Private Sub sendCheque() Handles cmd_send.Click
        Dim address As String = txt_addressToSend.Text
        If address Like "*@*" Then
            If Not address Like "*?@?*.?*" Then
                showTip("Неверно указаны данные", "Электронная почта должна быть в формате info@shop.example", txt_addressToSend, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
                Return
            End If
        Else
            If Not address Like "+7##########" Then
                showTip("Неверно указаны данные", "Телефон необходимо указать в формате +79991234567", txt_addressToSend, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
                Return
            End If
        End If
        PublicSub.Nlogger.Debug("Чек должен будет отправлен на адрес: " & address)
        ' The address is stored before Close so the pending ShowDialog in _show can return it.
        strToSEnd = address
        Me.Close()
    End Sub

    Private Sub lbl_clientPhone_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_clientPhone.LinkClicked
        txt_addressToSend.Text = clearPhone(lbl_clientPhone.Text)
    End Sub

    Private Sub lbl_clientEmail_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_clientEmail.LinkClicked
        txt_addressToSend.Text = lbl_clientEmail.Text
    End Sub
    Private Sub cmd_cancel_Click(sender As System.Object, e As System.EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Worked example: "8 (999) 123-45-67" is stripped to "89991234567". That is 11 characters, so
    ''' Mid keeps the last ten, "9991234567", and the result is "+79991234567". Fewer than ten
    ''' digits get no prefix and later fail the send check.
    ''' </summary>
    Private Function clearPhone(phone As String) As String
        Try
            If IsNothing(phone) Then Return String.Empty
            Dim symboles As String() = {" ", "(", ")", "-"}
            For Each oneSymbol As String In symboles
                phone = Replace(phone, oneSymbol, "")
            Next

            If phone.Length > 10 Then
                phone = Mid(phone, phone.Length - 9)
            End If

            If phone.Length = 10 Then
                phone = "+7" & phone
            End If

            Return phone

        Catch ex As Exception
            frm_errorMsg.error("Ошибка очистки номера телефона", ex, False)
            Return String.Empty
        End Try
    End Function
#End Region

    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub frm_sendChequeToClient_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case (e.KeyCode)
            Case Keys.Escape
                Me.Close()
            ' Enter runs the same validation as the send button.
            Case Keys.Enter
                sendCheque()
        End Select
    End Sub

    Private Sub frm_sendChequeToClient_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Me.Activate()
    End Sub
End Class
End Namespace
