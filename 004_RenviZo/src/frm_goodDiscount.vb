' Lets the user set a discount percent on one or several selected grid rows through a modal
' dialog. _setDiscount reads price, count and the current percent from the selected rows and
' passes them to getDiscount. getDiscount fills the dialog fields, shows the dialog modally and
' returns the chosen percent, or -1 when the dialog is cancelled. While the dialog is open,
' calcDiscountValues keeps the four linked boxes (percent, discount amount, discounted price,
' discounted sum) consistent from whichever one the user edits, and stores the result in
' currentDiscount. The module fields carry the base price and sum between these calls, so
' getDiscount must set them before any recalculation runs.
Namespace RenviZo
Public Class frm_goodDiscount
    ''' <summary>
    ''' getDiscount sets these base values before every show, and every four-field calculation uses
    ''' them as the undiscounted reference.
    ''' </summary>
    Dim inGPriceWD As Decimal ' цена товара, исходная
    Dim inGSummWD As Decimal ' сумма по данному наименованию, исходная
    Dim inGPercen As Decimal
    ''' <summary>
    ''' Holds the value getDiscount returns: the last recalculated percent, clamped to 0..100, or -1
    ''' after cancel.
    ''' </summary>
    Dim currentDiscount As Decimal ' расчитанный процент скидки
    ''' <summary>
    ''' True when several rows are edited together; the per-unit price box is then disabled and
    ''' never recalculated.
    ''' </summary>
    Dim manyGoods As Boolean


#Region "public"

    ''' <summary>
    ''' Column arguments are cell indexes in DGView. No cell is written when the dialog returns -1,
    ''' and for the basket grids of Main and Sens_main the changed discount cells are tagged "user".
    ''' </summary>
    Public Sub _setDiscount(DGView As DataGridView, nameColumn As Integer, priceColumn As Integer, _
            discountColumn As Integer, countColumn As Integer)
        Try


            Dim goodName, onegoodName As String, onegoodPrice, onegoodSumm As Decimal, onegoodCount As Decimal

            Dim onePercent, onenewPercent, allSumm As Decimal
            Select Case DGView.SelectedRows.Count
                Case 0
                    MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотябыОдинТовар), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case 1
                    With DGView.SelectedRows(0)
                        goodName = .Cells(nameColumn).Value.ToString
                        onegoodPrice = .Cells(priceColumn).Value
                        onegoodCount = .Cells(countColumn).Value
                        ' The dialog works with the row total: for example, price 100 and count 2
                        ' give a base sum of 200.
                        onegoodSumm = onegoodPrice * onegoodCount
                        onePercent = .Cells(discountColumn).Value

                        ' A row with a zero total returns 0 without showing the dialog, and 0 is
                        ' then written to the cell because only -1 is skipped.
                        onenewPercent = getDiscount(goodName, onegoodPrice, onegoodSumm, onePercent, False)
                        If onenewPercent <> -1 Then
                            .Cells(discountColumn).Value = onenewPercent
                        End If

                        If (DGView Is Main.dg_basket Or DGView Is Sens_main.dg_basket) And onenewPercent <> -1 Then _
                            .Cells(discountColumn).Tag = "user"

                    End With
                Case Else
                    goodName = "Несколько наименований"
                    ' The dialog starts with a shared percent only when all visible selected rows
                    ' carry the same one: rows at 5 and 5 start at 5, while rows at 5 and 10 start
                    ' at 0.
                    onePercent = CDec(DGView.SelectedRows(0).Cells(discountColumn).Value)
                    allSumm = 0
                    For Each r As DataGridViewRow In DGView.SelectedRows
                        If r.Visible Then
                            onegoodPrice = r.Cells(priceColumn).Value
                            onegoodCount = r.Cells(countColumn).Value
                            If onePercent <> CDec(r.Cells(discountColumn).Value) Then
                                onePercent = 0
                            End If
                            ' Hidden rows add nothing to the combined base sum.
                            allSumm += (onegoodPrice * onegoodCount)
                        End If
                    Next
                    ' Price 0 is passed because there is no single unit price for a mix of goods.
                    onenewPercent = getDiscount(goodName, 0, allSumm, onePercent, True)
                    If onenewPercent <> -1 Then
                        For Each r As DataGridViewRow In DGView.SelectedRows
                            ' Zero-priced rows are set to a zero discount instead of the chosen
                            ' percent.
                            If r.Cells(priceColumn).Value = 0 Then
                                r.Cells(discountColumn).Value = 0
                            Else
                                r.Cells(discountColumn).Value = onenewPercent
                            End If
                            If DGView Is Main.dg_basket Or DGView Is Sens_main.dg_basket Then _
                                r.Cells(discountColumn).Tag = "user"
                        Next
                    End If
            End Select
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при установке скидки на товар", ex, True)
        End Try
    End Sub

#End Region

#Region "private"

    ''' <summary>
    ''' возвращает новый процент скидки
    ''' </summary>
    Private Function getDiscount(goodName As String, goodPriceWithoutDiscount As Decimal, goodSummWithoutDiscount As Decimal, _
                                 percent As Decimal, Optional noOneGoods As Boolean = False) As Decimal
        ' State is stored before the first recalculation, because calcDiscountValues reads
        ' inGPriceWD, inGSummWD and manyGoods.
        lbl_name.Text = If(noOneGoods, "Несколько наименований", goodName)
        txt_priceWithDiscount.Enabled = Not noOneGoods
        currentDiscount = percent
        manyGoods = noOneGoods
        inGPriceWD = goodPriceWithoutDiscount
        inGSummWD = goodSummWithoutDiscount
        inGPercen = percent

        txt_percent.Text = percent.ToString("N2")
        ' Field 1 makes the percent the source, so the other three boxes are filled from it.
        calcDiscountValues(1)
        If inGSummWD = 0 Then
            MessageBox.Show("Скидка не может быть установлена на товар, стоимость которого равна нулю.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return 0
        Else
            ' Blocks until cmdOkPress or cmd_no_Click closes the form; these leave currentDiscount
            ' as the computed percent or as -1.
            Me.ShowDialog()
        End If
        Return currentDiscount
    End Function

    ''' <summary>
    ''' расчитывает новые значения в полях в соотвествии с измененным
    ''' </summary>
    ''' <param name="txtFieldNum">номер измененного поля</param>
    Private Sub calcDiscountValues(txtFieldNum As Integer)
        Try
            ' Invalid numeric text ends the recalculation without changing currentDiscount.
            If Not _
                checkNumericFields(New TextBox() {txt_discountSumm, txt_percent, txt_priceWithDiscount, txt_summWithDiscount}, True) Then _
                Exit Sub
            Dim percent As Decimal = 0
            Select Case txtFieldNum
                Case 1 : percent = CDec(txt_percent.Text) ' если меняется процент
                Case 2
                    Dim newDiscount As Decimal = CDec(txt_discountSumm.Text) ' если меняется стоимость скидки в рублях
                    If inGSummWD = 0 Then
                        percent = 0
                    Else
                        ' For example, with a base sum of 200, a discount of 30 gives 15 percent.
                        percent = newDiscount / inGSummWD * 100
                    End If

                Case 3
                    Dim newPrice As Decimal = CDec(txt_priceWithDiscount.Text) ' если меняется цена со скидкой
                    If inGPriceWD = 0 Then
                        percent = 0
                    Else
                        ' For example, with a base price of 100 and a base sum of 200, a price of
                        ' 80 gives 20 percent, so the discount amount becomes 40.00 and the sum
                        ' 160.00.
                        percent = 100 - (newPrice / inGPriceWD * 100)
                    End If

                Case 4
                    Dim newPrice As Decimal = CDec(txt_summWithDiscount.Text) ' если меняется сумма со скидкой
                    If inGSummWD = 0 Then
                        percent = 0
                    Else
                        percent = 100 - (newPrice / inGSummWD * 100)
                    End If
            End Select

            If txtFieldNum <> 1 Then ' расчет процента
                txt_percent.Text = percent.ToString("N2")
            End If

            If txtFieldNum <> 2 Then ' расчет новой суммы скидки для строки
                ' Each amount is rounded to two decimals with halves away from zero: 15 percent of
                ' 200 gives a discount of 30.00 and a sum of 170.00.
                txt_discountSumm.Text = Math.Round(inGSummWD * percent / 100, 2, MidpointRounding.AwayFromZero).ToString("N2")
            End If

            ' Skipped for several goods, since the unit price base is 0 in that case.
            If txtFieldNum <> 3 And manyGoods = False Then ' расчет новой цены со скидкой для строки
                txt_priceWithDiscount.Text = _
                    (inGPriceWD - Math.Round(inGPriceWD * percent / 100, 2, MidpointRounding.AwayFromZero)).ToString("N2")
            End If

            If txtFieldNum <> 4 Then ' расчет новой суммы со скидкой для строки
                txt_summWithDiscount.Text = _
                    (inGSummWD - Math.Round(inGSummWD * percent / 100, 2, MidpointRounding.AwayFromZero)).ToString("N2")
            End If
            currentDiscount = percent
            ' An out-of-range value is clamped, the percent box is reset, and the recalculation
            ' repeats with the field number stored in txt_percent.Tag, so the other boxes follow
            ' the clamped value.
            If currentDiscount < 0 Then
                MessageBox.Show("Скидка не может быть отрицательной. ", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK,
                               MessageBoxIcon.Warning)
                currentDiscount = 0
                txt_percent.Text = 0.ToString("N2")
                calcDiscountValues(CInt(txt_percent.Tag))
            End If
            If currentDiscount > 100 Then
                MessageBox.Show("Скидка не может быть больше 100%. ", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK,
                               MessageBoxIcon.Warning)
                currentDiscount = 100
                txt_percent.Text = 100.ToString("N2")
                calcDiscountValues(CInt(txt_percent.Tag))
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка пересчета сумм в полях в форме установки скидки", ex, True)
        End Try
    End Sub

#End Region

    Private Sub cmdOkPress() Handles cmd_ok.Click
        Try
            If Not _
                checkNumericFields(New TextBox() {txt_discountSumm, txt_percent, txt_priceWithDiscount, txt_summWithDiscount}, True) Then _
                Exit Sub
            ' The price box is required only while it is enabled, that is, for a single item.
            If (txt_percent.TextLength = 0 Or
               ((txt_priceWithDiscount.TextLength = 0) And txt_priceWithDiscount.Enabled) Or
                txt_summWithDiscount.TextLength = 0 Or txt_discountSumm.TextLength = 0) Then
                MsgBox("Не указан один или несколько параметров")
                Exit Sub
            End If
            If CDec(txt_percent.Text) < 0 Then
                showTip("Неверное значение", "Скидка не может быть меньше нуля", txt_percent, ToolTipIcon.Warning, False, TipPosition.bottom)
                Exit Sub
            End If
            If CDec(txt_percent.Text) > 100 Then
                showTip("Неверное значение", "Скидка не может быть больше 100%", txt_percent, ToolTipIcon.Warning, False, TipPosition.bottom)
                Exit Sub
            End If

            ' Closing returns control to getDiscount, which then returns currentDiscount as last
            ' recalculated.
            Me.Close()
        Catch ex As Exception
            Dim er As String
            er = "Ошибка при установке скидки"
            frm_errorMsg.error(er, ex, True)
        End Try
    End Sub

    Private Sub checkFields(sender As Object, e As KeyPressEventArgs) Handles _
        txt_discountSumm.KeyPress, txt_percent.KeyPress, txt_priceWithDiscount.KeyPress, txt_summWithDiscount.KeyPress
        ' Keys rejected by numericInTextbox are marked handled, so they never reach the box.
        e.Handled = numericInTextbox(sender, e, 10, False, 2)
    End Sub

    Private Sub percent_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape acts as cancel and Enter acts as OK.
        Select Case e.KeyCode
            Case Keys.Escape
                cmd_no_Click()
            Case Keys.Enter
                cmdOkPress()
        End Select
    End Sub

    Private Sub percent_Load(sender As Object, e As EventArgs) Handles Me.Load
        Main.curBarcodeField = Nothing
        ' Selecting the preset percent lets a typed value replace it.
        txt_percent.Select()
        txt_percent.SelectAll()
        Me.BackColor = CyvaZa.design.backColor

        formsDesign.setButtonStyle(cmd_ok, cmd_no, Nothing, Nothing)
        locate.translateForm(Me, New Object() {lbl_name})
    End Sub

    Private Sub cmd_no_Click() Handles cmd_no.Click
        ' -1 is the cancel marker that _setDiscount checks before writing any cell.
        currentDiscount = -1
        Me.Close()
    End Sub

    Private Sub txt_discountSumm_GotFocus(sender As Object, e As EventArgs) Handles txt_discountSumm.GotFocus, _
        txt_discountSumm.Click, txt_priceWithDiscount.GotFocus, txt_priceWithDiscount.Click, txt_percent.GotFocus, _
        txt_percent.Click, txt_summWithDiscount.GotFocus, txt_summWithDiscount.Click
        Dim t As TextBox = DirectCast(sender, TextBox)
        ' Selecting the whole text on focus or click makes new input overwrite the old value.
        t.SelectAll()
    End Sub

    Private Sub changeValues(sender As Object, e As EventArgs) Handles txt_discountSumm.TextChanged, _
        txt_priceWithDiscount.TextChanged, txt_percent.TextChanged, txt_summWithDiscount.TextChanged
        Dim t As TextBox = DirectCast(sender, TextBox)
        ' Only the focused box triggers recalculation, so the boxes rewritten by
        ' calcDiscountValues do not call back into it; the box Tag supplies the field number.
        If (t.TextLength > 0 And t.Focused) Then
            calcDiscountValues(CInt(t.Tag))
        End If
    End Sub

#Region "numpad"

    Private Sub txt_summWithDiscount_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_summWithDiscount.MouseUp
        ' In cafe mode on a touch screen, the number pad opens captioned with the matching label,
        ' and its entered text is copied into the box; the three handlers below do the same for
        ' their own boxes.
        If CyvaZa.main.workMode = CyvaZa.workModes.cafe And CyvaZa.cafe.isTouchScreen Then
            numboard.ShowBoard(Label3.Text, False)
            txt_summWithDiscount.Text = numboard.txt_pass.Text
        End If
    End Sub

    Private Sub txt_discountSumm_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_discountSumm.MouseUp
        If CyvaZa.main.workMode = CyvaZa.workModes.cafe And CyvaZa.cafe.isTouchScreen Then
            numboard.ShowBoard(Label4.Text, False)
            txt_discountSumm.Text = numboard.txt_pass.Text
        End If
    End Sub

    Private Sub txt_priceWithDiscount_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_priceWithDiscount.MouseUp
        If CyvaZa.main.workMode = CyvaZa.workModes.cafe And CyvaZa.cafe.isTouchScreen Then
            numboard.ShowBoard(Label2.Text, False)
            txt_priceWithDiscount.Text = numboard.txt_pass.Text
        End If
    End Sub

    Private Sub txt_percent_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_percent.MouseUp
        If CyvaZa.main.workMode = CyvaZa.workModes.cafe And CyvaZa.cafe.isTouchScreen Then
            numboard.ShowBoard(Label1.Text, False)
            txt_percent.Text = numboard.txt_pass.Text
        End If
    End Sub

#End Region


End Class
End Namespace
