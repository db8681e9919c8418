Imports System.Windows.Forms.Label
Imports System.Windows.Forms

Namespace RenviZo
''' <summary>
''' Form for creating or editing an employee account, which links a client record to an alias, a
''' four-digit PIN, an access level, a start date and an optional dismissal date.
''' </summary>
Public Class frm_userCard
    ''' <summary>
    ''' Id of the user being edited; -1 means a new user, so saving inserts a row instead of
    ''' updating one. The caller must set it before the form loads.
    ''' </summary>
    Public _userId As Integer
    ''' <summary>
    ''' Client chosen for this user; -1 means none, and saving is refused until a client is picked.
    ''' </summary>
    Private clientId As Integer = -1


    Private Sub cmd_cancel_Click(sender As System.Object, e As System.EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks the client search form for a client id and shows that client's name; if it returns -1
    ''' the name box is cleared and clientId stays -1.
    ''' </summary>
    Private Sub getClient()
        Try
            clientId = frm_clentsSearch.getClientId()
            If clientId = -1 Then
                txt_name.Clear()
                Exit Sub
            End If
            ' The query is expected to return one row; an empty result makes Rows(0) throw, which
            ' ends in the error dialog below.
            Dim dt = SQL.SQLSelect("SELECT name FROM Clients WHERE id='" & clientId & "'").Tables(0)
            txt_name.Text = dt.Rows(0).Item(0).ToString
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при получении клиента", ex, True)
        End Try
    End Sub

    Private Sub lbl_show_profile_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_show_profile.LinkClicked
        getClient()
    End Sub

    Private Sub cmd_save_Click(sender As System.Object, e As System.EventArgs) Handles cmd_save.Click
        Try
            ' Checks run in a fixed order and the first failure shows a tip on its field and
            ' stops, so only one problem is reported per click.
            If clientId = -1 Then
                Funcs.showTip("Не выбран клиент", "Выберите клиента, который будет Вашим сотрудником", txt_name, ToolTipIcon.Error, False, Funcs.TipPosition.bottom)
                Exit Sub
            End If
            If txt_alias.TextLength < 3 Then Funcs.showTip("Не указан псевдоним", "Псевдоним должен быть не короче 5 символов", txt_alias, ToolTipIcon.Error, False, Funcs.TipPosition.bottom) : txt_alias.Select() : txt_alias.SelectAll() : Exit Sub
            If txt_pin.TextLength <> 4 Then Funcs.showTip("Некорректно указан пин-код", "Пин-код должен быть из 4 символов", txt_pin, ToolTipIcon.Error, False, Funcs.TipPosition.bottom) : txt_pin.Select() : txt_pin.SelectAll() : Exit Sub
            If cmo_rules.SelectedIndex = -1 Then Funcs.showTip("Не указаны права доступа", "Выберите права доступа, которыми обладает сотрудник", cmo_rules, ToolTipIcon.Error, False, Funcs.TipPosition.right) : cmo_rules.Select() : cmo_rules.DroppedDown = True : Exit Sub
            Dim rule As Integer
            ' Maps list positions to access values in the same order that the load handler adds
            ' the captions and that loadUserInfo maps back, so all three places must change
            ' together.
            Select Case cmo_rules.SelectedIndex
                Case 0
                    rule = User_access.seller
                Case 1
                    rule = User_access.manager
                Case 2
                    rule = User_access.admin
                Case 3
                    rule = User_access.all
            End Select
            ' Fixed date saved as date_out when the user is not dismissed; a dismissal date
            ' replaces it only when the checkbox is ticked.
            Dim dte As DateTime = "01.01.2001 00:00:00"
            Dim is_kick As Integer = 0
            If chk_cick.Checked Then
                dte = date_end.Value.Date
                is_kick = 1
            End If
            ' A rule below 100 or a dismissal takes this user out of the rules-100 group. The save
            ' is allowed only if another user outside this id, not deleted and not kicked, still
            ' has rules 100; with zero such users it stops with a warning.
            If rule < 100 Or is_kick = 1 Then
                Dim cnt = SQL.SQLSelect("SELECT * FROM users where rules = '100' and id <>'" & Me._userId & "' and is_deleted='0' and is_kicked='0'").Tables(0).Rows.Count
                If cnt = 0 Then
                    MsgBox("Хотя бы один пользователь должен быть с правами суперадминистратора, иначе вы потеряете доступ к данным настройкам. Если вы хотите назначить суперадминистратором другого пользователя, сначала установите права для него, затем измените права данного пользователя.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If
            ' -1 selects INSERT (status and is_deleted start at 0); any other id updates that row
            ' in place.
            If _userId = -1 Then
                SQL.SQLInsertUpdate("INSERT INTO users (client_id, date_in, date_out, pass, rules, status, is_kicked, is_deleted, alias) values ('" & clientId & "'," & dateSQL(date_start.Value.Date) & ", " & dateSQL(dte) & ", '" & TextSQL(txt_pin.Text) & "', '" & rule & "', '0', '" & is_kick & "', '0', '" & TextSQL(txt_alias.Text) & "')", True)
            Else
                SQL.SQLInsertUpdate("UPDATE users SET client_id='" & clientId & "', pass='" & TextSQL(txt_pin.Text) & "', rules = '" & rule & "', date_in= " & dateSQL(date_start.Value.Date) & ", date_out=" & dateSQL(dte) & ", is_kicked='" & is_kick & "', alias='" & TextSQL(txt_alias.Text) & "' WHERE id='" & Me._userId & "'", True)
            End If
            ' Reloads the user list before closing so the saved change shows there.
            frm_users.Users_Load()
            Me.Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении данных", ex, True)
        End Try
    End Sub

    Private Sub chk_cick_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_cick.CheckedChanged
        ' The dismissal date can be edited only while the dismissal box is checked.
        date_end.Enabled = chk_cick.Checked
    End Sub

    Private Sub Edit_user_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(cmd_save, cmd_cancel, Nothing, Nothing)
        ' Neither the start date nor the dismissal date can be set later than today.
        date_start.MaxDate = Now.Date
        date_end.MaxDate = Now.Date
        ' Every field is reset on each load, so nothing from an earlier showing of the form
        ' carries over.
        Me.clientId = -1
        txt_name.Clear()
        txt_pin.Clear()
        date_end.Value = Now.Date
        chk_cick.Checked = False
        date_end.Enabled = False
        date_start.Value = Now.Date
        cmo_rules.SelectedIndex = -1
        txt_alias.Clear()
        ' The list must be filled before loadUserInfo sets SelectedIndex, because an index beyond
        ' the item count throws.
        With cmo_rules
            .Items.Clear()
            Dim arr() As String = {locate.getStr(locate.strs.продавец), locate.getStr(locate.strs.менеджер), locate.getStr(locate.strs.администратор), locate.getStr(locate.strs.суперадминистратор)}
            .Items.AddRange(arr)
        End With
        If _userId = -1 Then

        Else
            loadUserInfo()
        End If
        ' A new user has no client yet, so the client search opens at once. For an existing user,
        ' loadUserInfo has already set clientId unless loading failed.
        If clientId = -1 Then
            getClient()
        End If
    End Sub

    Private Sub loadUserInfo()
        Try
            PublicSub.Nlogger.Debug("Загрузка данных о пользователе ИД: " & _userId)
            ' Joins the user to its client. Rows(0) throws when no match exists, and the Catch
            ' block reports that.
            Dim dt As DataTable = SQL.SQLSelect("SELECT c.id, c.name, u.pass, u.date_in, u.date_out, u.is_kicked, rules, u.alias as alias FROM users as u, clients as c WHERE c.id=u.client_id and u.id='" & _userId & "'").Tables(0)
            With dt.Rows(0)
                Me.clientId = .Item(0)
                Dim _name As String = .Item(1).ToString
                Dim _pin As String = .Item(2).ToString
                Dim _dateIn As DateTime = .Item(3)
                Dim _dateOut As DateTime = .Item(4)
                Dim _isKicked As Boolean = CType(.Item(5), Integer) = 1
                Dim _rule As Integer = .Item(6)
                txt_alias.Text = .Item("alias").ToString
                txt_name.Text = _name
                txt_pin.Text = _pin
                date_start.Value = _dateIn
                ' The stored out-date is shown only for a dismissed user; otherwise the picker
                ' shows today.
                date_end.Value = If(_isKicked, _dateOut, Now.Date)
                chk_cick.Checked = _isKicked

                ' An unknown rule value matches no case, so no access level is selected and Save
                ' will ask for one.
                Select Case _rule
                    Case User_access.seller
                        cmo_rules.SelectedIndex = 0
                    Case User_access.manager
                        cmo_rules.SelectedIndex = 1
                    Case User_access.admin
                        cmo_rules.SelectedIndex = 2
                    Case User_access.all
                        cmo_rules.SelectedIndex = 3
                        PublicSub.Nlogger.Debug(_rule)
                End Select
            End With
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки данных о пользователе", ex, True)
        End Try
    End Sub

    Private Sub lbl_pin_gen_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_pin_gen.LinkClicked
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            Dim bytes(3) As Byte
            rng.GetBytes(bytes)
            ' Four random bytes become an unsigned integer, reduced modulo 10000 and zero-padded;
            ' for example, 123 becomes "0123", so the PIN always has four digits.
            txt_pin.Text = (BitConverter.ToUInt32(bytes, 0) Mod 10000UI).ToString("0000")
        End Using
    End Sub

    Private Sub txt_name_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_name.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the client card for the current client, then re-reads the name so edits made there
    ''' appear here; if no row is found the old text stays.
    ''' </summary>
    Private Sub txt_name_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txt_name.MouseClick
        With frm_ClientCard
            .clientId = Me.clientId
            .ShowDialog()
        End With
        Dim dt = SQL.SQLSelect("SELECT name FROM Clients WHERE id='" & Me.clientId & "'").Tables(0)
        If dt.Rows.Count > 0 Then txt_name.Text = dt.Rows(0).Item(0).ToString
    End Sub
End Class
End Namespace
