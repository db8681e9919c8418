Namespace RenviZo
''' <summary>
''' Оплата продажи несколькими способами. Результат _show: (0) 1 - оплачено, 0 - отказ; (1) наличные
''' (внесено, со сдачей); (2) банковская карта; (3) безналичный расчет; (4) баллы; (5) подарочные
''' сертификаты. Предоплату заказа вызывающий добавляет сам, поэтому здесь оплачивается остаток.
''' </summary>
Public Class frm_selectWallet_new
    Private _total, _prepaid, _certs, _bonusMax As Decimal
    Private _noCredit As Boolean
    Private result() As Decimal

    ''' <summary>
    ''' total - сумма чека, payed - сумма, внесенная наличными на главной форме; clientId - покупатель
    ''' (-1 - нет) для оплаты баллами; noCredit запрещает оплату меньше суммы (продажу в долг);
    ''' orderId - заказ с предоплатой (-1 - нет); certificates - ИД товаров-сертификатов в чеке.
    ''' </summary>
    Public Function _show(total As Decimal, payed As Decimal, clientId As Integer, noCredit As Boolean, orderId As Integer, certificates As List(Of Integer)) As Decimal()
        result = New Decimal() {0, 0, 0, 0, 0, 0}
        Try
            _total = total
            _noCredit = noCredit
            _prepaid = If(orderId <> -1 AndAlso Main.clientOrder IsNot Nothing AndAlso Main.clientOrder.id = orderId, Main.clientOrder.prePayedSumm, 0)
            _certs = 0
            If Not IsNothing(certificates) AndAlso certificates.Count > 0 Then
                Dim tbl As DataTable = SQL.SQLSelect("SELECT good_id, nominal FROM certificates").Tables(0)
                _certs = tbl.AsEnumerable.Where(Function(r) certificates.Contains(CInt(r("good_id")))).Sum(Function(r) CDec(r("nominal")))
                ' Certificates give no change, so they cover at most what is left to pay.
                _certs = Math.Min(_certs, Math.Max(_total - _prepaid, 0))
            End If

            _bonusMax = 0
            If clientId <> -1 AndAlso CyvaZa.discount.depositSystemOn Then
                Dim points As Decimal = tellavel.db.clientsAndGroups.client.getClientById(clientId).getSumms(tellavel.db.clientsAndGroups.client.clientSumms.sourses.local).depositSum
                _bonusMax = Math.Max(0, Math.Min(points, Math.Round(_total * CyvaZa.discount.maximumDepositPay / 100, 2, MidpointRounding.AwayFromZero)))
                lbl_bonusAvailable.Text = "Доступно баллов: " & points.ToString("N2") & ", можно списать: " & _bonusMax.ToString("N2")
            Else
                lbl_bonusAvailable.Text = ""
            End If
            txt_bonus.Enabled = _bonusMax > 0
            txt_card.Enabled = CyvaZa.main.useExtPayMethods
            txt_nonCash.Enabled = CyvaZa.main.useExtPayMethods

            lbl_total.Text = _total.ToString("N2")
            lbl_prepaid.Text = _prepaid.ToString("N2")
            lbl_certs.Text = _certs.ToString("N2")
            For Each t As TextBox In {txt_cash, txt_card, txt_nonCash, txt_bonus}
                t.Text = 0.ToString("F2")
            Next
            ' The default method gets the whole rest. Cash gets what was typed on the main form,
            ' which may be more than the total (change) or less (credit); with an order or
            ' certificates that field holds their sum, so the rest is used instead.
            Dim rest As Decimal = due()
            Select Case CyvaZa.main.defaultPayMethod
                Case 1 : txt_card.Text = rest.ToString("F2")
                Case 2 : txt_nonCash.Text = rest.ToString("F2")
                Case Else : txt_cash.Text = If(orderId = -1 And _certs = 0, payed, rest).ToString("F2")
            End Select
            reCalc()
            Me.ShowDialog()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выбора способа оплаты", ex, True)
            result = New Decimal() {0, 0, 0, 0, 0, 0}
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Что осталось оплатить после предоплаты и сертификатов.
    ''' </summary>
    Private Function due() As Decimal
        Return Math.Max(_total - _prepaid - _certs, 0)
    End Function

    Private Function value(t As TextBox) As Decimal
        Dim v As Decimal
        If count.parseNumber(t.Text, v) Then Return v
        Return -1
    End Function

    Private Sub reCalc() Handles txt_cash.TextChanged, txt_card.TextChanged, txt_nonCash.TextChanged, txt_bonus.TextChanged
        Dim values = {txt_cash, txt_card, txt_nonCash, txt_bonus}.Select(Function(t) value(t)).ToList
        If values.Any(Function(v) v < 0) Then
            lbl_rest.Text = "-"
            Exit Sub
        End If
        Dim rest As Decimal = due() - values.Sum
        lbl_restText.Text = If(rest > 0, "Осталось оплатить", "Сдача")
        lbl_rest.Text = Math.Abs(rest).ToString("N2")
    End Sub

    Private Sub cmdOkPress() Handles cmd_ok.Click
        Dim fields = {txt_cash, txt_card, txt_nonCash, txt_bonus}
        For Each t As TextBox In fields
            If value(t) < 0 Then
                showTip("Неверное значение", "Сумма должна быть числом не меньше нуля", t, ToolTipIcon.Warning, False, TipPosition.bottom)
                Exit Sub
            End If
        Next
        Dim cash = value(txt_cash), card = value(txt_card), nonCash = value(txt_nonCash), bonus = value(txt_bonus)
        If bonus > _bonusMax Then
            showTip("Неверное значение", "Баллами можно оплатить не более " & _bonusMax.ToString("N2"), txt_bonus, ToolTipIcon.Warning, False, TipPosition.bottom)
            Exit Sub
        End If
        ' Change is given only from cash.
        If card + nonCash + bonus > due() Then
            showTip("Неверное значение", "Оплата картой, безналичными и баллами не может превышать " & due().ToString("N2"), txt_card, ToolTipIcon.Warning, False, TipPosition.bottom)
            Exit Sub
        End If
        If _noCredit And cash + card + nonCash + bonus < due() Then
            showTip("Неверное значение", "Сумма оплаты меньше суммы к оплате", txt_cash, ToolTipIcon.Warning, False, TipPosition.bottom)
            Exit Sub
        End If
        result = New Decimal() {1, cash, card, nonCash, bonus, _certs}
        Me.Close()
    End Sub

    Private Sub cmd_cancel_Click() Handles cmd_cancel.Click
        result = New Decimal() {0, 0, 0, 0, 0, 0}
        Me.Close()
    End Sub

    ''' <summary>
    ''' Двойной щелчок по полю вносит в него весь неоплаченный остаток.
    ''' </summary>
    Private Sub field_DoubleClick(sender As Object, e As EventArgs) Handles txt_cash.DoubleClick, txt_card.DoubleClick, txt_nonCash.DoubleClick, txt_bonus.DoubleClick
        Dim t As TextBox = DirectCast(sender, TextBox)
        Dim others As Decimal = {txt_cash, txt_card, txt_nonCash, txt_bonus}.Where(Function(x) x IsNot t).Sum(Function(x) Math.Max(value(x), 0))
        Dim rest As Decimal = Math.Max(due() - others, 0)
        If t Is txt_bonus Then rest = Math.Min(rest, _bonusMax)
        t.Text = rest.ToString("F2")
        t.SelectAll()
    End Sub

    Private Sub txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_cash.KeyPress, txt_card.KeyPress, txt_nonCash.KeyPress, txt_bonus.KeyPress
        count.numericKeyPress(DirectCast(sender, TextBox), e)
    End Sub

    Private Sub frm_selectWallet_new_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter : e.SuppressKeyPress = True : cmdOkPress()
            Case Keys.Escape : cmd_cancel_Click()
        End Select
    End Sub

    Private Sub frm_selectWallet_new_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        translateForm(Me, lbl_total, lbl_prepaid, lbl_certs, lbl_rest, lbl_restText, lbl_bonusAvailable, txt_cash, txt_card, txt_nonCash, txt_bonus)
        setButtonStyle(cmd_ok, cmd_cancel, Nothing, Nothing)
    End Sub

    Private Sub frm_selectWallet_new_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        txt_cash.Select()
        txt_cash.SelectAll()
    End Sub

End Class
End Namespace
