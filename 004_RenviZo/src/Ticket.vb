' Ticket form that collects a client, subject, items, performer and an optional due date, then
' prints them through a FastReport template. Load resets the fields, fills the performer list and
' shows the next ticket number from config.xml, zero-padded. Shown then calls getClient, which
' sets clientId. saveTicket needs clientId to be set, the required fields to be filled and a
' successful Auth_user check. Only then does it preview the report, add one to the stored counter
' and close.
Namespace RenviZo
Public Class Ticket

    ''' <summary>
    ''' A value of -1 means no client is chosen. Only getClient assigns this field, and saveTicket
    ''' refuses to proceed while it is still -1.
    ''' </summary>
    Dim clientId As Integer = -1

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub saveTicket()
        Try
            If Me.clientId = -1 Then
                MsgBox("Необходимо выбрать клиента.")
                Exit Sub
            End If
            ' Or evaluates all three tests. An empty subject, empty items text or no selected
            ' performer each stops the save.
            If txt_subject.TextLength = 0 Or txt_things.TextLength = 0 Or Me.cmo_performer.SelectedIndex = -1 Then
                MsgBox("Не все поля заполнены")
                Exit Sub
            End If
            ' Only authSuccess and authUserId are read after this call; on failure the form stays
            ' open with nothing saved.
            Auth_user.doAuth(0, "unknown")
            If Auth_user.authSuccess = False Then
                Exit Sub
            Else
                Dim authUserId As Integer = Auth_user.authUserId
                Dim authUser As String = userAlias(authUserId)
                Dim env As New FastReport.EnvironmentSettings
                env.PreviewSettings.Buttons = FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.Save Or FastReport.PreviewButtons.PageSetup
                Using ticket As New FastReport.Report()
                With ticket
                    .Load(Funcs.Paths.AppDataPath & "\TemplatesFR\tandem\ticket.frx")
                    .SetParameterValue("ticketNum", lbl_number.Text)
                    .SetParameterValue("companyName", company.name)
                    .SetParameterValue("companyInfo", company.Info)
                    .SetParameterValue("clientName", txt_name.Text)
                    .SetParameterValue("clientPhone", txt_phone.Text)
                    .SetParameterValue("userName", authUser)
                    .SetParameterValue("doUserName", cmo_performer.Text)
                    .SetParameterValue("subject", txt_subject.Text)
                    .SetParameterValue("object", txt_things.Text)
                    .SetParameterValue("comment", txt_comment.Text)
                    ' dateEnd is passed only for quick tickets, so otherwise the template's own
                    ' value for that parameter is used.
                    If chk_quick.Checked = True Then
                        .SetParameterValue("dateEnd", Me.dater_1.Value.Date)
                    End If
                    .Show()
                End With
                End Using
                'Записать номер тикета на 1 больше
                setSetup("Mod_Ticket", "ticket_number", (CInt(getSetup("Mod_Ticket", "ticket_number", "config.xml", True)) + 1).ToString, "config.xml", True)
                Me.Close()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании тикета", ex, True)
        End Try
    End Sub

    Private Sub Ticket_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+Enter acts like the save button and Escape like the cancel button.
        If e.Control And e.KeyCode = Keys.Enter Then
            saveTicket()
        End If
        If e.KeyCode = Keys.Escape Then
            closeTicket()
        End If
    End Sub
    ''' <summary>
    ''' The form closes only when the user answers Yes.
    ''' </summary>
    Private Sub closeTicket()
        Dim answ As MsgBoxResult
        answ = MsgBox("Закрыть форму?", MsgBoxStyle.YesNo)
        If answ = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub Ticket_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            Me.BackColor = design.backColor
            txt_phone.Focus()
            txt_name.Clear()
            txt_subject.Clear()
            txt_phone.Clear()
            txt_things.Clear()
            txt_comment.Clear()
            chk_quick.Checked = False
            dater_1.Enabled = False
            dater_1.Value = Now.Date
            cmo_performer.Items.Clear()
            cmo_performer.Items.AddRange(activeUsers())
            ' A stored value of "ERROR" seeds the counter with 1. The next line then formats it
            ' with at least five digits, so 7 shows as "00007" and 123456 stays "123456".
            If getSetup("Mod_Ticket", "ticket_number", "config.xml", True) = "ERROR" Then
                setSetup("Mod_Ticket", "ticket_number", "1", "config.xml", True)
            End If
            Dim ticketNumber As String = CInt(getSetup("Mod_Ticket", "ticket_number", "config.xml", True)).ToString("00000")
            Me.lbl_number.Text = ticketNumber
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке формы тикетов", ex, True)
        End Try
    End Sub

    Private Sub chk_quick_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_quick.CheckedChanged
        ' Keeps the date picker usable only for quick tickets, matching the disabled default set
        ' in Load.
        dater_1.Enabled = chk_quick.Checked
    End Sub
    Private Sub getClient()
        Try
            ' A result of -1 means the search picked no client, and only a warning is shown.
            ' Otherwise column 0 is the name and column 1 the phone. If the query returns no rows,
            ' Rows(0) throws and the handler reports it.
            Me.clientId = frm_clentsSearch.getClientId
            If Me.clientId = -1 Then
                MsgBox("Необходимо выбрать или добавить клиента в базу")
            Else
                Dim mTable As DataTable = SQLSelect("SELECT name, phone FROM Clients WHERE id='" & Me.clientId & "'").Tables(0)
                txt_phone.Text = mTable.Rows(0)(1).ToString
                txt_name.Text = mTable.Rows(0)(0).ToString
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при получении данных о клиенте", ex, True)
        End Try

    End Sub

    Private Sub Ticket_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Shown fires after Load, so the client prompt appears once the cleared form is visible.
        ' The link label repeats the same lookup to choose another client.
        getClient()
    End Sub

    Private Sub lbl_client_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_client.LinkClicked
        getClient()
    End Sub

    Private Sub cmd_saveSettings_Click(sender As System.Object, e As System.EventArgs) Handles cmd_saveSettings.Click
        saveTicket()
    End Sub

    Private Sub cmd_cancel_Click(sender As System.Object, e As System.EventArgs) Handles cmd_cancel.Click
        closeTicket()
    End Sub
End Class
End Namespace
