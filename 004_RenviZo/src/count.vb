Namespace RenviZo
''' <summary>
''' Ввод количества (и цены) для выбранных строк таблицы. Значения пишутся в ячейки только при
''' подтверждении; _setCount возвращает True, если они записаны.
''' </summary>
Public Class count
    Private rows As New List(Of DataGridViewRow)
    Private _countCol, _priceCol, _price2Col, _digits As Integer
    Private _useScale As Boolean
    Private isWeightGood As Boolean
    Private succes As Boolean

    ''' <summary>
    ''' Столбцы задаются номерами, -1 - столбца нет. priceTitle/price2Title - подписи полей цены
    ''' (пусто - по умолчанию), caption - заголовок окна. priceEditable/price2Editable разрешают
    ''' менять цену, onlyCount скрывает цены, useScale разрешает брать вес с весов: для весового
    ''' товара без количества вес читается сразу при открытии.
    ''' </summary>
    Public Function _setCount(dg As DataGridView, nameCol As Integer, countCol As Integer, priceCol As Integer, digitsCol As Integer, typeCol As Integer,
                              priceTitle As String, caption As String, priceEditable As Boolean,
                              price2Title As String, price2Editable As Boolean, price2Col As Integer,
                              onlyCount As Boolean, useScale As Boolean) As Boolean
        Try
            rows = (From r As DataGridViewRow In dg.SelectedRows Where r.Visible Order By r.Index).ToList
            If rows.Count = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотябыОдинТовар), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            Dim first As DataGridViewRow = rows(0)
            Dim many As Boolean = rows.Count > 1
            _countCol = countCol
            ' Prices are shown for a single row only: one price cannot describe several goods.
            _priceCol = If(many Or onlyCount, -1, priceCol)
            _price2Col = If(many Or onlyCount, -1, price2Col)
            ' With several rows the strictest count format of them is used.
            _digits = If(digitsCol = -1, 3, rows.Min(Function(r) CInt(Val(r.Cells(digitsCol).Value))))
            ' The scale is read at once only for a weight good that has no count yet (just added).
            isWeightGood = Not many And typeCol <> -1 AndAlso CInt(Val(first.Cells(typeCol).Value)) = tellavel.db.goodsAndCategories.goodsTypes.weight AndAlso Val(first.Cells(countCol).Value) = 0
            _useScale = useScale And CyvaZa.devices.scales.type <> CyvaZa.devices.scales.types.none

            Me.Text = If(caption.Length > 0, caption, locate.getStr(locate.strs.количество))
            lbl_name.Text = If(many, "Несколько наименований", first.Cells(nameCol).Value?.ToString)
            txt_count.Text = showNumber(first.Cells(countCol).Value)
            lbl_price.Text = If(priceTitle.Length > 0, priceTitle, locate.getStr(locate.strs.цена))
            lbl_price2.Text = If(price2Title.Length > 0, price2Title, "Розничная цена")
            If _priceCol <> -1 Then txt_price.Text = showNumber(first.Cells(_priceCol).Value)
            If _price2Col <> -1 Then txt_price2.Text = showNumber(first.Cells(_price2Col).Value)
            lbl_price.Visible = _priceCol <> -1 : txt_price.Visible = _priceCol <> -1 : txt_price.ReadOnly = Not priceEditable
            lbl_price2.Visible = _price2Col <> -1 : txt_price2.Visible = _price2Col <> -1 : txt_price2.ReadOnly = Not price2Editable
            lbl_summText.Visible = _priceCol <> -1 : lbl_summ.Visible = _priceCol <> -1
            cmd_weight.Visible = _useScale
            reCalcSumm()

            succes = False
            Me.ShowDialog()
            Return succes
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при изменении количества", ex, True)
            Return False
        End Try
    End Function

    Private Shared Function showNumber(value As Object) As String
        If IsNothing(value) OrElse Not IsNumeric(value) Then Return "0"
        Return CDec(value).ToString("0.##########")
    End Function

    ''' <summary>
    ''' Число из поля в текущей культуре; точка и запятая равноправны. False, если это не число.
    ''' </summary>
    Public Shared Function parseNumber(text As String, ByRef value As Decimal) As Boolean
        Dim sep = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Return Decimal.TryParse(text.Trim.Replace(".", sep).Replace(",", sep), Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, value)
    End Function

    Private Sub reCalcSumm() Handles txt_count.TextChanged, txt_price.TextChanged
        Dim cnt, price As Decimal
        If parseNumber(txt_count.Text, cnt) And parseNumber(txt_price.Text, price) Then
            lbl_summ.Text = Math.Round(cnt * price, 2, MidpointRounding.AwayFromZero).ToString("N2")
        Else
            lbl_summ.Text = "-"
        End If
    End Sub

    Private Sub cmdOkPress() Handles cmd_ok.Click
        Dim cnt, price, price2 As Decimal
        If Not parseNumber(txt_count.Text, cnt) OrElse cnt < 0 Then
            showTip("Неверное значение", "Количество должно быть числом не меньше нуля", txt_count, ToolTipIcon.Warning, False, TipPosition.bottom)
            Exit Sub
        End If
        If Math.Round(cnt, _digits) <> cnt Then
            showTip("Неверное значение", "Количество может иметь не более " & _digits & " знаков после запятой", txt_count, ToolTipIcon.Warning, False, TipPosition.bottom)
            Exit Sub
        End If
        If _priceCol <> -1 AndAlso (Not parseNumber(txt_price.Text, price) OrElse price < 0) Then
            showTip("Неверное значение", "Цена должна быть числом не меньше нуля", txt_price, ToolTipIcon.Warning, False, TipPosition.bottom)
            Exit Sub
        End If
        If _price2Col <> -1 AndAlso (Not parseNumber(txt_price2.Text, price2) OrElse price2 < 0) Then
            showTip("Неверное значение", "Цена должна быть числом не меньше нуля", txt_price2, ToolTipIcon.Warning, False, TipPosition.bottom)
            Exit Sub
        End If
        For Each r As DataGridViewRow In rows
            r.Cells(_countCol).Value = cnt
            If _priceCol <> -1 And Not txt_price.ReadOnly Then r.Cells(_priceCol).Value = price
            If _price2Col <> -1 And Not txt_price2.ReadOnly Then r.Cells(_price2Col).Value = price2
        Next
        succes = True
        Me.Close()
    End Sub

    Private Sub cmd_cancel_Click() Handles cmd_cancel.Click
        succes = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Читает вес с весов, выбранных в настройках, в поле количества.
    ''' </summary>
    Private Sub cmd_weight_Click() Handles cmd_weight.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            txt_count.Text = showNumber(Math.Round(getWeight(), _digits))
            txt_count.SelectAll()
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Не удалось получить вес с весов")
            showTip("Весы", "Не удалось получить вес с весов: " & ex.Message, txt_count, ToolTipIcon.Warning, False, TipPosition.bottom)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Вес в килограммах. Ошибки весов передаются вызывающему.
    ''' </summary>
    Public Shared Function getWeight() As Decimal
        Select Case CyvaZa.devices.scales.type
            Case CyvaZa.devices.scales.types.cas
                Return New Functions.Devices.scales.CasComPort().GetWeight()
            Case CyvaZa.devices.scales.types.wintec
                Return New WintecScalePOS().getWeight()
            Case CyvaZa.devices.scales.types.datalogicMagellan
                Return New DatalogicComPort().GetWeight()
            Case CyvaZa.devices.scales.types.atol
                If Not scales.loadAtolDriver() Then Throw New Exception("драйвер весов АТОЛ не подключен")
                If Main.atolScale.GetWeight() <> 0 Then Throw New Exception(Main.atolScale.ResultDescription.ToString)
                Return CDec(Main.atolScale.Weight)
        End Select
        Throw New NotSupportedException("получение веса с весов " & CyvaZa.devices.scales.type.ToString & " не поддерживается")
    End Function

    Private Sub txt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_count.KeyPress, txt_price.KeyPress, txt_price2.KeyPress
        numericKeyPress(DirectCast(sender, TextBox), e)
    End Sub

    ' Lets digits and one decimal separator through; "." and "," both give the culture's separator.
    Public Shared Sub numericKeyPress(t As TextBox, e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) Or Char.IsDigit(e.KeyChar) Then Exit Sub
        Dim sep = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim rest As String = t.Text.Remove(t.SelectionStart, t.SelectionLength)
        e.Handled = True
        If (e.KeyChar = "."c Or e.KeyChar = ","c) And Not rest.Contains(sep) And Not t.ReadOnly Then t.SelectedText = sep
    End Sub

    Private Sub count_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so Enter and Escape reach here while a text box has focus.
        Select Case e.KeyCode
            Case Keys.Enter : e.SuppressKeyPress = True : cmdOkPress()
            Case Keys.Escape : cmd_cancel_Click()
        End Select
    End Sub

    Private Sub count_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        Dim thisTitle = Me.Text
        translateForm(Me, lbl_name, lbl_price, lbl_price2, txt_count, txt_price, txt_price2)
        Me.Text = thisTitle
        setButtonStyle(cmd_ok, cmd_cancel, New Button() {cmd_weight}, Nothing)
    End Sub

    ''' <summary>
    ''' The default instance is reused, so this runs on every showing (Shown fires only once).
    ''' </summary>
    Private Sub count_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        txt_count.Select()
        txt_count.SelectAll()
        If isWeightGood And _useScale Then Me.BeginInvoke(New MethodInvoker(AddressOf cmd_weight_Click))
    End Sub

End Class
End Namespace
