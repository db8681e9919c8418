' Lets the user record a credit for a client: a client id, an amount checked against the client's
' group credit limit, and a comment, all left in public fields once the form closes. When the form
' is shown, it opens the client search if no id was preset; otherwise it uses the preset id and
' disables the link for choosing another client. Either way, getClient fills the name and phone
' boxes. OK succeeds only after the limit check passes and is the only path that sets _isClosed to
' False. Ctrl+Enter and Escape call the same handlers as the buttons.
Imports RenviZo.tellavel.db.clientsAndGroups

Namespace RenviZo
Public Class frm_AddCredit
    ''' <summary>
    ''' Reset to True on every Load, so only a completed OK leaves it False.
    ''' </summary>
    Public _isClosed As Boolean = True
    ''' <summary>
    ''' -1 means no client is chosen; a value set before showing skips the search dialog.
    ''' </summary>
    Public _clientId As Integer = -1
    Public _comment As String = String.Empty

    Private Sub cmd_cancel_Click(sender As Object, e As System.EventArgs) Handles cmd_cancel.Click
        _clientId = -1
        _isClosed = True
        Me.Close()
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As System.EventArgs) Handles cmd_ok.Click
        Try
            If _clientId = -1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьКлиента), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Dim cl As client = client.getClientById(_clientId)
                Dim gr As group = cl.getGroup
                Dim clientCreditSumm As Decimal = cl.getSumms(client.clientSumms.sourses.both).creditSum

                ' A group limit of -1 means no limit. Otherwise the existing debt plus the new
                ' amount must not exceed the limit: with a limit of 1000, a debt of 800 and an
                ' entry of 300, the total is 1100, so the credit is refused. A non-numeric amount
                ' makes CDec throw, which lands in the Catch.
                If gr.maxCreditSumm <> -1 AndAlso gr.maxCreditSumm < clientCreditSumm + CDec(txt_summ.Text) Then
                    MessageBox.Show(locate.getMsg(locate.stringsForMsgs.продажаВДолгДляДанногоКлиентаНедоступна) & " " & gr.maxCreditSumm.ToString("N2"), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                _comment = txt_comm.Text
                _isClosed = False
                Me.Close()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при добавлении долга", ex, True)
            Return
        End Try
    End Sub

    Private Sub frm_AddCredit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor

        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)

        txt_comm.Clear()
        _isClosed = True
    End Sub

    Private Sub frm_AddCredit_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A preset client disables the link; without one, the search result becomes the client and
        ' the link stays usable.
        If _clientId = -1 Then
            lbl_other.Enabled = True
            _clientId = frm_clentsSearch.getClientId
            getClient()
        Else
            lbl_other.Enabled = False
            getClient()
        End If

        txt_comm.Focus()
    End Sub

    Private Sub getClient()
        Try
            If _clientId = -1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьИлиДобавитьКлиентаВБазу), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Column 0 is the name and column 1 the phone, in SELECT order. An id with no
                ' matching row makes Rows(0) throw, which lands in the Catch.
                Dim dt As DataTable = SQL.SQLSelect("SELECT name, phone FROM Clients WHERE id='" & CStr(_clientId) & "'").Tables(0)
                txt_phone.Text = dt.Rows(0)(1).ToString
                txt_name.Text = dt.Rows(0)(0).ToString
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при получении данных о клиенте", ex, True)
            Return
        End Try
    End Sub

    Private Sub lbl_other_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_other.LinkClicked
        _clientId = frm_clentsSearch.getClientId
        getClient()
    End Sub

    Private Sub frm_AddCredit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Only Ctrl+Enter submits; plain Enter does nothing here.
                If e.Control Then
                    cmd_ok_Click(Nothing, Nothing)
                End If
            Case Keys.Escape : cmd_cancel_Click(Nothing, Nothing)
        End Select
    End Sub
End Class
End Namespace
