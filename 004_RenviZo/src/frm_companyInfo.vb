' Edits the shared CyvaZa.company record. On load, each company field is copied into a text box.
' On OK, the form validates and writes the fields back, then closes. Cancel closes without writing
' anything. When EGAIS sales sending is on, checkInfoForEgais blocks the save with stricter rules
' on name, INN, KPP and address. The KPP and KS panels are hidden for the UA country setting.
Namespace RenviZo
Public Class frm_companyInfo
    Private Sub frm_companyInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor

        locate.translateForm(Me, Nothing)

        formsDesign.setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)

        Try
            txt_pointName.Text = CyvaZa.company.pointName

            txt_publicName.Text = CyvaZa.company.publicPointName
            txt_CompanyName.Text = CyvaZa.company.name
            txt_inn.Text = CyvaZa.company.inn
            ' If KEY.key_INN returns a non-empty string for this key, the INN box becomes
            ' read-only, so the value loaded just above cannot be changed on this form.
            If KEY.key_INN("key.tellavel").Length > 0 Then txt_inn.ReadOnly = True


            txt_ogrn.Text = CyvaZa.company.ogrn
            txt_kpp.Text = CyvaZa.company.kpp

            txt_address.Text = CyvaZa.company.address
            txt_companyInfo.Text = CyvaZa.company.Info


            txt_phone.Text = CyvaZa.company.phone

            txt_rs.Text = CyvaZa.company.rs
            txt_bik.Text = CyvaZa.company.bik
            txt_bank.Text = CyvaZa.company.bank
            txt_ks.Text = CyvaZa.company.ks

            ' Only panel visibility changes here. Hidden KPP and KS boxes still hold their loaded
            ' values and are still written back on OK.
            Select Case CyvaZa.Regional.country
                Case CyvaZa.Regional.countries.UA
                    panel_kpp.Visible = False
                    panel_ks.Visible = False
                Case Else
                    panel_kpp.Visible = True
                    panel_ks.Visible = True
            End Select
        Catch ex As Exception
            ' Any exception is reported here. Boxes after the one that failed keep whatever they
            ' held before loading.
            frm_errorMsg.error("Ошибка при загрузке информации о компании", ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As EventArgs) Handles cmd_ok.Click
        Try
            ' The point name needs at least 3 characters whatever the EGAIS settings are. The tab
            ' is switched first so the tip points at a visible box.
            If txt_pointName.TextLength < 3 Then
                TabControl1.SelectTab(p_info)
                Funcs.showTip("Не указано название", "Укажите название торговой точки. " & vbCrLf & "Оно должно быть не короче 3 символов", txt_pointName, ToolTipIcon.Error, False, Funcs.TipPosition.bottom)
                txt_pointName.Select()
                txt_pointName.SelectAll()
                Exit Sub
            End If

            ' The extra EGAIS checks run only when both flags are true. If either is off, only the
            ' point-name length rule blocks saving.
            If CyvaZa.main.egais.sendSales = True And CyvaZa.main.egais.isOn = True Then
                If Not checkInfoForEgais() Then
                    Exit Sub
                End If
            End If


            ' Fields are assigned one at a time. If an exception occurs partway, the earlier
            ' fields are already updated in the shared record while the form stays open.
            CyvaZa.company.pointName = txt_pointName.Text

            CyvaZa.company.publicPointName = txt_publicName.Text
            CyvaZa.company.name = txt_CompanyName.Text
            CyvaZa.company.inn = txt_inn.Text
            CyvaZa.company.ogrn = txt_ogrn.Text
            CyvaZa.company.kpp = txt_kpp.Text
            CyvaZa.company.address = txt_address.Text
            CyvaZa.company.Info = txt_companyInfo.Text

            CyvaZa.company.phone = txt_phone.Text

            CyvaZa.company.rs = txt_rs.Text
            CyvaZa.company.bik = txt_bik.Text
            CyvaZa.company.bank = txt_bank.Text
            CyvaZa.company.ks = txt_ks.Text

            Me.Close()
        Catch ex As Exception
            Dim msg As String = "Ошибка при сохранении информации о компании"
            frm_errorMsg.error(msg, ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure. That failure shows a tip on the offending
    ''' box and returns False, so cmd_ok_Click exits without saving anything.
    ''' </summary>
    Private Function checkInfoForEgais() As Boolean
        If txt_CompanyName.TextLength = 0 Then
            Funcs.showTip("Укажите название", "Необходимо указать название организации при работе с ЕГАИС ", txt_CompanyName, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
            Return False

        ElseIf txt_CompanyName.TextLength > 127 Then
            Funcs.showTip("Слишком длинное значение", "Название организации при работе с ЕГАИС не должно быть длиннее 127 символов", txt_CompanyName, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
            Return False

        ElseIf (txt_inn.TextLength <> 10 And txt_inn.TextLength <> 12) Or IsNumeric(txt_inn.Text) = False Then
            TabControl1.SelectTab(p_rekvizit)
            Funcs.showTip("Неверное значение", "Необходимо указать ИНН при работе с ЕГАИС. Значение может содержать 10 или 12 цифр", txt_inn, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
            Return False

        ElseIf (txt_kpp.TextLength <> 0 And txt_kpp.TextLength <> 9) Or (IsNumeric(txt_kpp.Text) = False And txt_kpp.TextLength > 0) Then
            TabControl1.SelectTab(p_rekvizit)
            Funcs.showTip("Неверное значение", "КПП должен быть пустым или содержать 9 цифр", txt_kpp, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
            Return False


        ElseIf txt_address.TextLength = 0 Then
            Funcs.showTip("Укажите адрес", "Необходимо указать адрес торговой точки при работе с ЕГАИС", txt_address, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
            Return False

        ElseIf txt_address.TextLength > 127 Then
            Funcs.showTip("Слишком длинный адрес", "Адрес при работе с ЕГАИС не должен быть длиннее 127 символов", txt_address, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom)
            Return False
        End If
        ' Reached only when none of the checks above matched, which lets the save continue.
        Return True
    End Function
End Class
End Namespace
