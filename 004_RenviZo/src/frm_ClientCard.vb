' Shows a Windows Forms dialog for adding a customer or editing an existing one. On Load it closes
' at once if no client groups exist, offering the group editor instead; otherwise loadClient
' clears and fills the fields, checks add or edit access, and for an existing clientId loads the
' stored record with its local and cloud totals. The OK button checks the name, group and card
' barcode, copies the fields onto a new or fetched client object and saves it. Callers set
' clientId (-1 for a new client) and may set newClientInfo and _autheredUserId before the form
' loads.
Imports RenviZo.tellavel.db

Namespace RenviZo
Public Class frm_ClientCard

    ''' <summary>
    ''' -1 means a new client. Any other value is looked up with getClientById, left out of the card
    ''' uniqueness check, and used to filter the sales list.
    ''' </summary>
    Public clientId As Int32
    ''' <summary>
    ''' Seed text that goes into the phone, email or name field of the card. loadClient empties it
    ''' when it finishes, so it applies to one opening only.
    ''' </summary>
    Public newClientInfo As String
    ''' <summary>
    ''' Passed to doWithLevelAccess and replaced by its result, then compared with the level needed
    ''' to change groups. FormClosing sets it back to -1.
    ''' </summary>
    Public _autheredUserId As Int32 = -1

    Private Sub loadClient()
        Try
            ' Clears every text box first, so values from an earlier opening of the same form
            ' instance do not remain when fields are not overwritten below.
            For Each textct As TextBox In {txt_name, txt_phone, txt_card, txt_address, txt_ext1, txt_ext2, txt_ext3, txt_comment, txt_email, _
                                           txt_rs, txt_bik, txt_bank, txt_ks, txt_inn, txt_kpp}
                textct.Clear()
            Next

            If IsNumeric(newClientInfo) Then
                txt_phone.Text = newClientInfo
            Else
                If newClientInfo Like "*@*" Then
                    txt_email.Text = newClientInfo
                Else
                    txt_name.Text = newClientInfo
                End If
            End If

            ' Hides the company requisites panel when the network state is client.
            p_rekvizit.Visible = CyvaZa.netWork.state <> CyvaZa.netWorkState.client

            TabControl1.SelectedIndex = 0

            panel_ext1.Visible = CyvaZa.clients.extIsOn(1)
            panel_ext2.Visible = CyvaZa.clients.extIsOn(2)
            panel_ext3.Visible = CyvaZa.clients.extIsOn(3)

            ' Each combo item uses the group id as a string Key and the group name as Display, so
            ' SelectedValue is a string. That is why groupId is converted with ToString when
            ' loading and with CInt when saving.
            Dim gs = clientsAndGroups.group.getGroupsList(True, -1)
            Dim cmoItems As New List(Of myControls.comboBox.SelectionItem)
            For Each g In gs
                cmoItems.Add(New myControls.comboBox.SelectionItem(g.id.ToString, g.name))
            Next
            cmo_group.DataSource = cmoItems
            cmo_group.DisplayMember = "Display"
            cmo_group.ValueMember = "Key"

            ' Zero totals are shown for a new client; an existing client overwrites them further
            ' down.
            lbl_creditSumm.Text = 0.ToString("N2")
            lbl_salesSumm.Text = 0.ToString("N2")
            lbl_points.Text = 0.ToString("N2")

            date_birthday.Format = DateTimePickerFormat.Custom
            ' A single-space custom format shows the picker as blank and marks "no birthday".
            ' cmd_ok checks for this exact value, and the DropDown and KeyDown handlers switch
            ' between it and the visible date format.
            date_birthday.CustomFormat = " "
            date_birthday.Value = Now.Date

            If clientId = -1 Then
                '' we are adding new account
                '' we need to check access
                _autheredUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.clients_add, _autheredUserId, False)
                ' If access is cancelled, the form closes and loading stops before any field is
                ' filled.
                If _autheredUserId = defs.authUserId_cancel Then Call Me.Close() : Exit Sub

                cmd_ok.Text = locate.getStr(locate.strs.добавить)

                cmo_group.Enabled = True
            Else
                '' we are changing previously written account
                _autheredUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.clients_edit, _autheredUserId, False)
                If _autheredUserId = defs.authUserId_cancel Then Call Me.Close() : Exit Sub

                cmd_ok.Text = locate.getStr(locate.strs.сохранить)

                Dim clnt As clientsAndGroups.client = clientsAndGroups.client.getClientById(clientId)

                txt_name.Text = clnt.name
                txt_phone.Text = clnt.phone
                txt_card.Text = clnt.card
                txt_address.Text = clnt.address

                txt_ext1.Text = clnt.extFields(1)
                txt_ext2.Text = clnt.extFields(2)
                txt_ext3.Text = clnt.extFields(3)

                txt_comment.Text = clnt.comment

                txt_email.Text = clnt.email

                txt_inn.Text = clnt.companyInfo.inn
                txt_kpp.Text = clnt.companyInfo.kpp
                txt_rs.Text = clnt.companyInfo.rs
                txt_bik.Text = clnt.companyInfo.bik
                txt_bank.Text = clnt.companyInfo.bank
                txt_ks.Text = clnt.companyInfo.ks

                cmo_group.SelectedValue = clnt.groupId.ToString

                Dim bdEx As DateTime = clnt.birthday
                ' cmd_ok saves a blank birthday as 1900-01-01. Its year is not above 1900, so such
                ' a client reopens with the picker still blank.
                If bdEx.Year > 1900 Then
                    date_birthday.CustomFormat = "dd MMMM yyyy"
                    date_birthday.Value = bdEx
                End If

                ' Totals are read separately from the local and cloud sources and shown together
                ' on the labels below.
                Dim sums As clientsAndGroups.client.clientSumms = clnt.getSumms(clientsAndGroups.client.clientSumms.sourses.local)
                Dim sumsCloud As clientsAndGroups.client.clientSumms = clnt.getSumms(clientsAndGroups.client.clientSumms.sourses.cloud)

                ' Example with en-US formatting: local 1500 and cloud 500 give "1,500.00 (+500.00
                ' = 2,000.00)". If the cloud value is 0, only "1,500.00" is shown. The same
                ' pattern is used for credit and points.
                lbl_salesSumm.Text = sums.salesSumm.ToString("N2") & If(sumsCloud.salesSumm <> 0, " (+" & sumsCloud.salesSumm.ToString("N2") & " = " & (sums.salesSumm + sumsCloud.salesSumm).ToString("N2") & ")", String.Empty)
                lbl_creditSumm.Text = sums.creditSum.ToString("N2") & If(sumsCloud.creditSum <> 0, " (+" & sumsCloud.creditSum.ToString("N2") & " = " & (sums.creditSum + sumsCloud.creditSum).ToString("N2") & ")", String.Empty)
                lbl_points.Text = sums.depositSum.ToString("N2") & If(sumsCloud.depositSum <> 0, " (+" & sumsCloud.depositSum.ToString("N2") & " = " & (sums.depositSum + sumsCloud.depositSum).ToString("N2") & ")", String.Empty)

                ' The group can be changed only when the access level of the authorised user is at
                ' least the level required for changing groups.
                cmo_group.Enabled = frm_usersRules.getLevel(frm_usersRules.actions.clients_changeGroup) <= frm_usersRules.getUserRuleAccess(_autheredUserId)
            End If

            txt_name.SelectAll()
            txt_name.Select()

            ' Empties the seed so a later load does not apply it again.
            newClientInfo = String.Empty
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке формы", ex, True)
        End Try
    End Sub

    Private Sub frm_ClientEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BackColor = CyvaZa.design.backColor

        ' The three extra field labels then take their captions from the configured extra field
        ' names.
        locate.translateForm(Me, lbl_ext1, lbl_ext2, lbl_ext3)

        setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)

        lbl_ext1.Text = CyvaZa.clients.extName(1)
        lbl_ext2.Text = CyvaZa.clients.extName(2)
        lbl_ext3.Text = CyvaZa.clients.extName(3)

        Debug.WriteLine("auth user id in card: " & _autheredUserId)

        ' A client cannot be saved without a group, so with no groups the form closes whether or
        ' not the user goes on to create groups.
        If clientsAndGroups.group.getGroupsList(True, -1).Count = 0 Then
            If MessageBox.Show("В базе нет ни одной группы клиентов. " & vbNewLine & vbNewLine & "Перейти к созданию групп покупателей?.", _
                   "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

                frm_clientsGroups.ShowDialog()

            End If
            Call Me.Close()
        Else
            Call loadClient()
        End If

        ' In read-only mode the OK button is hidden, so this dialog cannot save anything.
        If Main.readOnlyMode Then cmd_ok.Visible = False
    End Sub

    Private Sub cmd_ok_Click_1(sender As Object, e As EventArgs) Handles cmd_ok.Click
        Try
            ' A blank picker is stored as the 1900-01-01 marker that loadClient treats as "no
            ' birthday".
            If date_birthday.CustomFormat = " " Then
                date_birthday.Value = New Date(1900, 1, 1)
            End If

            ' The name needs at least three characters: "Al" is rejected and focus goes back to
            ' the name box.
            If txt_name.TextLength < 3 Then
                showTip("Не указано имя клиента", "Укажите имя клиента." & vbNewLine & "Значение должно быть не менее 3 символов.", _
                       txt_name, ToolTipIcon.Error, False, Funcs.TipPosition.bottom)
                txt_name.Select()
                Exit Sub
            End If

            If cmo_group.SelectedIndex = -1 Then
                showTip("Не выбрана группа", "Необходимо выбрать группу, к которой относится клиент", cmo_group, ToolTipIcon.Error, False, Funcs.TipPosition.bottom)
                Exit Sub
            End If

            '' проверяем, что карта с таким штрихкодом не закреплена за другим клиентом
            '' проверяем только если есть ШК карты
            If txt_card.TextLength > 0 Then
                Dim clnts = clientsAndGroups.client.getClientsList(True, -1)
                ' Another client may not hold the same card barcode. The client being edited is
                ' excluded by id. For a new client the id is -1, so every existing client is
                ' checked.
                If (From c In clnts Where c.card = txt_card.Text And c.id <> clientId).Count > 0 Then
                    MessageBox.Show(locate.getMsg(locate.stringsForMsgs.картаСТакимШтрихКодомЗакрепленаЗаДругимКлиентом), _
                                    "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            Dim client As clientsAndGroups.client

            If clientId = -1 Then
                client = New clientsAndGroups.client
            Else
                ' An existing client is fetched first, so any properties not set below keep their
                ' stored values.
                client = clientsAndGroups.client.getClientById(clientId)
            End If

            With client
                .name = txt_name.Text
                .phone = txt_phone.Text
                .card = txt_card.Text
                .address = txt_address.Text
                ' Extra fields are rebuilt with keys 1 to 3, matching the extFields(1) to
                ' extFields(3) reads in loadClient.
                .extFields = New Dictionary(Of Int32, String) From {{1, txt_ext1.Text}, {2, txt_ext2.Text}, {3, txt_ext3.Text}}
                .comment = txt_comment.Text
                .email = txt_email.Text
                ' Saving always clears the deleted flag.
                .isDeleted = False

                .companyInfo = New clientsAndGroups.client.companyInformation With {.inn = txt_inn.Text, .bank = txt_bank.Text, _
                                                                                    .bik = txt_bik.Text, .kpp = txt_kpp.Text, _
                                                                                    .ks = txt_ks.Text, .rs = txt_rs.Text}

                .birthday = date_birthday.Value
                .groupId = CInt(cmo_group.SelectedValue)
            End With

            client.save()

            If CyvaZa.main.workMode <> CyvaZa.workModes.home Then
                ' The saved id is written back to clientId unless the work mode is home.
                clientId = client.id
            End If

            Call Me.Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении информации", ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Call Me.Close()
    End Sub

    Private Sub lbl_salesList_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_salesList.LinkClicked
        ' Opens the sales list from 2010-01-01 to now, filtered to this clientId.
        frm_sales._loadSalesList(New Date(2010, 1, 1), Now, -1, clientId, -2, -2, False, -1)
        frm_sales.Show()
    End Sub

    Private Sub frm_ClientEditor_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' While this form is active, scanned barcodes go to the card field.
        Main.curBarcodeField = txt_card
    End Sub

    Private Sub lbl_generateBarcode_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_generateBarcode.LinkClicked
        ' Fills the card field with a random barcode built from the discount card barcode setting
        ' of the scanner.
        txt_card.Text = barcodes.randomShtrihCode(CyvaZa.devices.barcodeScaner.discountCardBarcode, False, Nothing)
    End Sub

    Private Sub txt_card_TextChanged(ByVal sender As Object, e As EventArgs) Handles txt_card.TextChanged
        '' если у нас есть нестандартный считыватель карт, то убираем всякие преффиксы и суффиксы
        If CyvaZa.devices.magnitCardReader.type <> Main.devices.modMagnitCardReader.readerTypes.stendart Then
            Dim magPrefix As String = CyvaZa.devices.magnitCardReader.prefix
            Dim magSuffix As String = CyvaZa.devices.magnitCardReader.suffix
            For Each cardNumber As String In {txt_card.Text, reTranslit.ConvertRuToEnByKBL(txt_card.Text)}
                cardNumber = Trim(cardNumber)
                If cardNumber.StartsWith(magPrefix) And cardNumber.EndsWith(magSuffix) Then
                    cardNumber = Replace(cardNumber, magPrefix, String.Empty)
                    txt_card.Text = Replace(cardNumber, magSuffix, String.Empty)
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub frm_ClientCard_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the authorised user, so the next load starts doWithLevelAccess from -1.
        _autheredUserId = -1
    End Sub

    Private Sub date_birthday_DropDown(ByVal sender As Object, e As EventArgs) Handles date_birthday.DropDown
        ' Opening the calendar makes the chosen date visible even if the picker was blank.
        date_birthday.CustomFormat = "dd MMMM yyyy"
    End Sub

    Private Sub date_birthday_KeyDown(ByVal sender As Object, e As KeyEventArgs) Handles date_birthday.KeyDown
        ' Backspace or Delete blanks the birthday; any other key shows the date again.
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            date_birthday.CustomFormat = " "
        Else
            date_birthday.CustomFormat = "dd MMMM yyyy"
        End If
    End Sub

    Private Sub frm_ClientCard_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
    End Sub

    Private Sub date_birthday_GotFocus(sender As Object, e As EventArgs) Handles date_birthday.GotFocus
        ' Focus alone keeps a blank picker blank; a key press or the drop-down shows the date.
        If date_birthday.CustomFormat <> " " Then date_birthday.CustomFormat = "dd MMMM yyyy"
    End Sub
End Class
End Namespace
