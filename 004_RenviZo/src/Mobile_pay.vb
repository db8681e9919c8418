' A payment form for phone and similar services. It checks the entered number and amount and
' appends the payment to mobile_pay.log. It then drives an embedded browser form, browser2,
' through the payment site by loading pages, polling until they finish loading and typing into
' them with SendKeys. Login, password and payment password are read encrypted from
' mobilePaySetup.xml and decrypted just before use. A separate button prints a receipt through a
' FastReport template, showing the amount after the 5% fee and the fee itself.
Imports RenviZo.Funcs
Namespace RenviZo

Public Class Mobile_pay
    Private Sub cmd_ok_Click(sender As System.Object, e As System.EventArgs) Handles cmd_ok.Click
        ' The amount must be at least two characters long, so a one-digit entry such as "5" is
        ' rejected here.
        If txt_summ.TextLength < 2 Then
            MsgBox("Неверно введена сумма платежа. Проверьте правильность суммы и попробуйте снова.")
            Exit Sub
        End If

        If txt_summ.TextLength = 0 Or txt_phone.TextLength = 0 Then
            MsgBox("Не все данные введены!")
            Exit Sub
        End If

        ' Only providers 0 and 2 in cmo_provider set this mask, so the other providers can never
        ' pay through this button.
        If txt_phone.Mask <> "(999)000-00-00" Then
            MsgBox("Оплата через эту форму доступна только для номера телефона.")
            Exit Sub
        End If

        ' The entry is appended before the browser is opened, so it is written even if the payment
        ' later fails. It holds the amount as typed, not the reduced amount; for example "<time>
        ' (999)123-45-67 200 руб".
        Dim log As String = CStr(Now) & " " & txt_phone.Text & " " & txt_summ.Text & " " & "руб" & vbNewLine
        My.Computer.FileSystem.WriteAllText(Funcs.Paths.AppDataPath & "\mobile_pay.log", log, True)

        ' Payment runs on the UI thread and blocks this handler until yandexPay returns.
        yandexPay()
    End Sub

    Private Sub yandexPay()
        ' This read and decryption happen before the Try block, so their exceptions are not
        ' reported through frm_errorMsg.
        Dim payPass As String = Crypto.DeCryptInfo(CyvaZa.getSetup("Main", "payPass", "mobilePaySetup.xml", True))
        Try

            browser2.WebBrowser1.DocumentText = String.Empty
            ' These positions assume Text includes the mask literals. "(999)123-45-67" gives
            ' prefix "999" from positions 2 to 4, and the part from position 6 with dashes removed
            ' gives "1234567".
            Dim prefix As String = Mid(txt_phone.Text, 2, 3)
            Dim number As String = Replace(Mid(txt_phone.Text, 6), "-", "")
            ' The sum sent is the amount after the 5% fee shown in lbl_to, written with a dot
            ' and no group separators, e.g. 200 is sent as 190.00.
            Dim summ As String = CDbl(lbl_to.Text).ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
            ' lbl_to must hold a number here. An empty label, left by a non-numeric amount, makes
            ' CDbl throw, and the Catch below reports it.
            Dim payUri As Uri = New Uri("https://money.yandex.ru/shops-phone.xml?ctid=157291&phone-prefix=" & prefix & "&phone-number=" & number & "&sum=" & summ & "&FormComment=Оплата сотовой связи")
            browser2.WebBrowser1.Url = payUri
            browser2.Location = Drawing.Point.Empty
            browser2.WebBrowser1.Location = Drawing.Point.Empty
            browser2.WebBrowser1.IsWebBrowserContextMenuEnabled = True
            browser2.Show()

            ' This fixed pause of six ticks of 500 ms, about 3 s, keeps the UI pumping so
            ' navigation can start before ReadyState is first checked.
            For tick = 0 To 5
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
            Next
            '' Ждем готовность браузера....
            For tick = 0 To 60
                If browser2.WebBrowser1.ReadyState = WebBrowserReadyState.Complete Then Exit For
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
            Next

1:
            For tick = 0 To 5
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
            Next

            '' Ждем готовность браузера....
            For tick = 0 To 60
                ' This second wait also requires the address to be the phone payment form, so a
                ' redirect still loading elsewhere keeps it polling.
                If browser2.WebBrowser1.ReadyState = WebBrowserReadyState.Complete And browser2.WebBrowser1.Url.ToString Like "https://money.yandex.ru/shops-phone.xml*" Then Exit For
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
            Next

            ' SendKeys types into whichever window is active, so every keystroke step first checks
            ' that the browser still has focus and abandons the payment if it does not.
            If browser2.WebBrowser1.Focused = False Then
                Exit Sub
            End If

            ' Tab and then Enter rely on the page's focus order to reach and submit the payment
            ' control.
            SendKeys.Send("{TAB}")
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            If browser2.WebBrowser1.Focused = False Then
                Exit Sub
            End If

            SendKeys.Send("{ENTER}")
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            For tick = 0 To 5
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
            Next

            '' Ждем готовность браузера....
            For tick = 0 To 60
                Application.DoEvents()
                ' The address is checked for Nothing first because the condition below calls
                ' Url.ToString.
                If IsNothing(browser2.WebBrowser1.Url) Then
                    Exit Sub
                End If
                ' The loop waits for the confirmation page on another host before the payment
                ' password is typed into it.
                If browser2.WebBrowser1.ReadyState = WebBrowserReadyState.Complete And browser2.WebBrowser1.Url.ToString Like "https://sp-money.yandex.ru/check.xml*" Then Exit For
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
            Next

            For tick = 0 To 5
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
            Next

            If browser2.WebBrowser1.Focused = False Then
                Exit Sub
            End If

            ' SendKeys treats + ^ % ~ ( ) { } [ ] as key codes, so they are wrapped in braces to
            ' be typed literally.
            SendKeys.Send(sendKeysText(payPass))
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при проведении платежа", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Each special character is wrapped on its own, so "a+b{" becomes "a{+}b{{}" and other
    ''' characters pass through unchanged.
    ''' </summary>
    Private Shared Function sendKeysText(text As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In text
            If "+^%~(){}[]".IndexOf(c) >= 0 Then sb.Append("{").Append(c).Append("}") Else sb.Append(c)
        Next
        Return sb.ToString()
    End Function

    Private Sub txt_summ_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt_summ.KeyPress
        ' When CheckValues.numericInTextbox returns True the key is marked handled, and the
        ' character is not added to the box.
        e.Handled = CheckValues.numericInTextbox(sender, e, 5, False, 2)
    End Sub

    Private Sub txt_summ_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_summ.TextChanged
        Try
            ' For example, 200 becomes "190.00". When the box is empty or not a number, CDbl
            ' throws and lbl_to is cleared.
            lbl_to.Text = FormatNumber(CDbl(txt_summ.Text) * 0.95, 2)
        Catch
            lbl_to.Text = String.Empty
        End Try

    End Sub

    Private Sub cmd_close_Click(sender As System.Object, e As System.EventArgs) Handles cmd_close.Click
        ' The goods search is reopened on the main basket before this form closes.
        frm_goodsSearch._showMe(Main.dg_basket, "сотовой", True, False, True, True, True, False, -1, Nothing)
        Me.Close()
    End Sub

    Private Sub Mobile_pay_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Each activation puts the cursor back in the number field.
        txt_phone.Focus()
    End Sub

    Private Sub Mobile_pay_Load(sender As Object, e As EventArgs) Handles Me.Load
        '' Выбираем на форме первый пункт в списке услуг
        cmo_provider.SelectedIndex = 0

        '' Делаем активным поле для ввода номера телефона
        txt_phone.Focus()
        txt_phone.Clear()
        txt_summ.Clear()
    End Sub
    ''' <summary>
    ''' Событие меняет возможности ввода согласно выбранной услуге
    ''' </summary>
    ''' <param name="sender">Объект</param>
    ''' <param name="e">ЭвентАргс</param>
    ''' <remarks>Вызывается при выборе</remarks>
    Private Sub cmo_provider_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_provider.SelectedIndexChanged
        ' Each case enables group1 and changes only the input mask. Cases 0 and 2 share the phone
        ' mask, case 1 allows one letter and five digits, and case 3 removes the mask.
        Select Case cmo_provider.SelectedIndex
            Case 0 '' Сотовая связь
                group1.Enabled = True
                txt_phone.Mask = "(999)000-00-00"

                '' Делаем активным поле для ввода номера телефона
                txt_phone.Focus()
            Case 1 '' Интернет
                group1.Enabled = True
                txt_phone.Mask = "a00000"

                '' Делаем активным поле для ввода номера телефона
                txt_phone.Focus()
            Case 2 '' Электроное абонентское обслуживание QIWI
                group1.Enabled = True
                txt_phone.Mask = "(999)000-00-00"

                '' Делаем активным поле для ввода номера телефона
                txt_phone.Focus()
            Case 3 '' WOT
                group1.Enabled = True
                txt_phone.Mask = ""

                '' Делаем активным поле для ввода номера телефона
                txt_phone.Focus()
        End Select
        '' Перемещаем курсор на строго отведенное ему место (на начало поля)
        txt_phone.SelectionStart = 0
    End Sub
    ''' <summary>
    ''' Печатает чек
    ''' </summary>
    ''' <param name="sender">Форма</param>
    ''' <param name="e">Аргументы события</param>
    ''' <remarks>Вызывается при клике по кнопке печати чека</remarks>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If txt_summ.TextLength = 0 Or txt_phone.TextLength = 0 Then
                MsgBox("Не все данные введены!")
                Exit Sub
            End If

            ' The signature name on the receipt depends on the result of this authorization.
            Auth_user.doAuth(0, "unknown")

            ' This underline stays on the receipt as a blank signature line when authorization
            ' fails.
            Dim userName As String = "________________"

            If Auth_user.authSuccess Then
                userName = Collections.userAlias(Auth_user.authUserId)
            End If

            Dim envSettings = New FastReport.EnvironmentSettings()
            ' The preview toolbar offers only save, print and page setup.
            envSettings.PreviewSettings.Buttons = FastReport.PreviewButtons.Save Or FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.PageSetup

            ' The report is disposed when Show returns, after the preview has been used.
            Using frReport As New FastReport.Report()
            With frReport
                .Load(Funcs.Paths.AppDataPath & "\TemplatesFR\tandem\mobile.frx")
                .SetParameterValue("companyName", CyvaZa.company.name)
                .SetParameterValue("companyInfo", CyvaZa.company.Info)
                .SetParameterValue("usluga", cmo_provider.Text)
                .SetParameterValue("number", txt_phone.Text)
                ' The amount is split into the sum after the fee and the fee itself; 200 gives 190
                ' and 10. A non-numeric amount makes CDbl throw, and the Catch reports it.
                .SetParameterValue("summ", CDbl(txt_summ.Text) * 0.95)
                .SetParameterValue("komis", CDbl(txt_summ.Text) * 0.05)
                .SetParameterValue("userName", userName)

                .Show()
            End With
            End Using
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при печати чека", ex, True)
        End Try
    End Sub
    Private Sub lbl_setup_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_setup.LinkClicked
        frm_MobilePaysSetup.ShowDialog()
    End Sub

    Private Sub cmd_auth_Click(sender As Object, e As EventArgs) Handles cmd_auth.Click
        ' The site login and password come from the same encrypted setup file as the payment
        ' password.
        Dim pass As String = Crypto.DeCryptInfo(CyvaZa.getSetup("Main", "pass", "mobilePaySetup.xml", True))
        Dim login As String = Crypto.DeCryptInfo(CyvaZa.getSetup("Main", "login", "mobilePaySetup.xml", True))


        browser2.WebBrowser1.DocumentText = String.Empty
        Dim authUri As Uri = New Uri("https://passport.yandex.ru/passport?mode=auth&msg=money&retpath=https%3A%2F%2Fmoney.yandex.ru")
        browser2.WebBrowser1.Url = authUri
        browser2.Location = Drawing.Point.Empty
        browser2.WebBrowser1.Location = Drawing.Point.Empty
        browser2.WebBrowser1.IsWebBrowserContextMenuEnabled = True
        browser2.Show()

        ' This uses the same settle-then-poll pattern as yandexPay: about 3 s of fixed pauses,
        ' then up to about 30.5 s waiting for Complete.
        For tick = 0 To 5
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
        Next
        '' Ждем готовность браузера....
        For tick = 0 To 60
            If browser2.WebBrowser1.ReadyState = WebBrowserReadyState.Complete Then Exit For
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
        Next

        ' AndAlso stops at the first false test, so ToString is never called on a missing address.
        ' Keys are typed only when the page is still the login form, and on a redirect or timeout
        ' nothing is typed.
        If Not IsNothing(browser2.WebBrowser1.Url) AndAlso browser2.WebBrowser1.ReadyState = WebBrowserReadyState.Complete AndAlso browser2.WebBrowser1.Url.ToString Like "https://passport.yandex.ru/passport?mode=auth*" Then
            If browser2.WebBrowser1.Focused = False Then
                Exit Sub
            End If
            ' Login, then Tab to the next field, then password, then Enter relies on the login
            ' field holding focus when the page loads.
            SendKeys.Send(sendKeysText(login))
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            If browser2.WebBrowser1.Focused = False Then
                Exit Sub
            End If
            SendKeys.Send("{TAB}")
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            If browser2.WebBrowser1.Focused = False Then
                Exit Sub
            End If
            SendKeys.Send(sendKeysText(pass))
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            If browser2.WebBrowser1.Focused = False Then
                Exit Sub
            End If
            SendKeys.Send("{ENTER}")
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
        End If
    End Sub
End Class
End Namespace
