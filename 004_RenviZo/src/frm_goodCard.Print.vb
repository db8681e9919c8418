' Prints a goods card through a FastReport template and handles the card form's barcode
' generation, tooltips and a few field-sync events. The print handler copies the form's fields
' into a one-row "goods" table and the visible rows of the set grid into a "goodSet" table. It
' then lets the user pick a template from the application data folder and shows the report with
' company parameters. The other handlers react to hover, click, text and selection changes.
' Several read cmo_setStatus.SelectedIndex or selectedGoodType, which the form sets elsewhere, to
' choose what to show, and activation registers the barcode box in Main.curBarcodeField.
Imports RenviZo.tellavel.db.goodsAndCategories.goods

Namespace RenviZo
Partial Public Class frm_goodCard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one history entry: a timestamp, a text description and a decimal quantity.
    ''' </summary>
    Private Class HistoryItem
        ''' <summary>
        ''' All three properties are filled here and nothing else in this part of the class writes
        ''' them.
        ''' </summary>
        Public Sub New(_date As DateTime, _desc As String, _qty As Decimal)
            Me.DateT = _date
            Me.Description = _desc
            Me.Qty = _qty
        End Sub
        Public Property DateT As DateTime
        Public Property Description As String
        Public Property Qty As Decimal
    End Class

#Region "Печать"
    ''' <summary>
    ''' Builds both data sources before asking for a template, so cancelling the template choice
    ''' simply discards them. Any exception, including a grid cell that CDec cannot convert, goes to
    ''' the single Catch and is shown in the error form.
    ''' </summary>
    Private Sub ПечатьToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ПечатьToolStripMenuItem.Click
        Try
            '---Сформируем таблицы для печати
            Dim tbl As New DataTable("goods")

            'целочисленные
            Dim integerFields As String() = {"id"}
            'строки
            Dim stringFields As String() = {"barcode", "groupName", "name",
                                            "ext1", "ext2", "ext3", "ext4", "ext5",
                                            "description"}
            'decimal
            Dim doesimalFields As String() = {"stock", "price", "price1", "price2", "price3"}

            ' Columns are added integers first, then strings, then decimals, and Rows.Add below
            ' passes values by position, so changing any field array also changes which value
            ' lands in which column.
            For Each s In integerFields
                tbl.Columns.Add(s, GetType(Integer))
            Next
            For Each s In stringFields
                tbl.Columns.Add(s, GetType(String))
            Next
            For Each s In doesimalFields
                tbl.Columns.Add(s, GetType(Decimal))
            Next

            ' The same three arrays are reused for the set table, giving the column order
            ' parentId, barcode, name, price, count, discount.
            Dim tblInSet As New DataTable("goodSet")
            integerFields = {"parentId"}
            stringFields = {"barcode", "name"}
            doesimalFields = {"price", "count", "discount"}

            For Each s In integerFields
                tblInSet.Columns.Add(s, GetType(Integer))
            Next
            For Each s In stringFields
                tblInSet.Columns.Add(s, GetType(String))
            Next
            For Each s In doesimalFields
                tblInSet.Columns.Add(s, GetType(Decimal))
            Next

            ' groupName is always empty and stock always zero in the printed row; they are not
            ' read from the form here.
            Dim _id As Integer = Me._goodId             '   id 
            Dim _barcode As String = txt_barcode.Text   '   barcode
            Dim _groupName As String = String.Empty     '   groupName 
            Dim _name As String = txt_name.Text         '   name 
            Dim _ext1 As String = txt_ext1.Text         '   ext1
            Dim _ext2 As String = txt_ext2.Text         '   ext2
            Dim _ext3 As String = txt_ext3.Text         '   ext3
            Dim _ext4 As String = txt_ext4.Text         '   ext4 
            Dim _ext5 As String = txt_ext5.Text         '   ext5
            Dim _stock As Decimal = Decimal.Zero        '   stock 
            Dim _price As Decimal = Decimal.Zero        '   price
            ' A price box whose text IsNumeric rejects prints as 0 rather than failing, for
            ' example "abc" gives price 0.
            If IsNumeric(txt_price.Text) Then _price = CDec(txt_price.Text)
            Dim _price1 As Decimal = Decimal.Zero        '   price1 
            If IsNumeric(txt_price1.Text) Then _price1 = CDec(txt_price1.Text)
            Dim _price2 As Decimal = Decimal.Zero        '   price2
            If IsNumeric(txt_price2.Text) Then _price2 = CDec(txt_price2.Text)
            Dim _price3 As Decimal = Decimal.Zero       '   price3
            If IsNumeric(txt_price3.Text) Then _price3 = CDec(txt_price3.Text)
            Dim _description As String = txt_comment.Text

            'основное заполнение
            tbl.Rows.Add(_id, _barcode, _groupName, _name,
                         _ext1, _ext2, _ext3, _ext4, _ext5,
                         _description,
                         _stock, _price,
                         _price1, _price2, _price3)

            ' Every set row gets the current good's id as parentId, which links the goodSet rows
            ' back to the single goods row.
            Dim _parentId As Integer = _goodId   'parentId 
            For Each r As DataGridViewRow In dg_goodsInSet.Rows
                ' Only visible grid rows are printed, so rows hidden in the grid do not appear in
                ' the report.
                If r.Visible = True Then
                    ' The component barcode is always printed empty; only name, count, discount
                    ' and price come from the grid cells.
                    Dim _barc As String = ""                               ' barcode 
                    Dim _n As String = r.Cells(cGoodName.Index).Value.ToString
                    Dim _c As Decimal = CDec(r.Cells(cGoodCount.Index).Value)
                    Dim _d As Decimal = CDec(r.Cells(cGoodDiscount.Index).Value)
                    Dim _p As Decimal = CDec(r.Cells(cGoodPrice.Index).Value)

                    tblInSet.Rows.Add(_parentId, _barc, _n, _p, _c, _d)
                End If
            Next


            ' Templates are looked up in a fixed subfolder of the application data path, and the
            ' chosen name is later appended with a backslash.
            Dim dir As String = Funcs.Paths.AppDataPath & "\TemplatesFR\Карточка товара"
            Dim templateName As String = frm_selectFRtemplate._show(dir, False)
            ' An empty name from the selection dialog means no template was chosen, so nothing is
            ' printed and no error is shown.
            If templateName.Length = 0 Then Return

            Dim FRsettings As New FastReport.EnvironmentSettings
            ' Limits the preview toolbar to the Print, Save and PageSetup buttons by OR-ing the
            ' flag values together.
            FRsettings.PreviewSettings.Buttons = FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.Save Or FastReport.PreviewButtons.PageSetup
            FRsettings.PreviewSettings.ShowInTaskbar = True

            ' The Using block disposes the report when it leaves the block after Show.
            Using frReport1 As New FastReport.Report
            With frReport1
                .Load(dir & "\" & templateName)       'грузим готовый шаблон из файла
                ' The names passed to RegisterData and SetParameterValue are the ones a template
                ' must use to reach these tables and company values.
                .RegisterData(tbl, "goods")             'подключаем источник данных
                .RegisterData(tblInSet, "goodSet")             'подключаем источник данных
                .SetParameterValue("CompanyName", CyvaZa.company.name)
                .SetParameterValue("CompanyInfo", CyvaZa.company.Info)

                .Show()         'Показываем отчет
            End With
            End Using

        Catch ex As Exception
            frm_errorMsg.error("Ошибка печати карточки товара", ex, True)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Clears the combo before adding, so calling it again replaces the list rather than appending
    ''' duplicates.
    ''' </summary>
    Private Sub loadAlcoholCategories()
        With cmo_alcoholType.Items
            .Clear()
            .AddRange(Me.alcoholCategories)
        End With
    End Sub

    ''' <summary>
    ''' Runs each time the form becomes active, so code that reads Main.curBarcodeField targets this
    ''' card's barcode box while it is the active form.
    ''' </summary>
    Private Sub frm_goodCard_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Main.curBarcodeField = txt_barcode
    End Sub

#Region "Штрихкоды"
    Private Sub СлучайныйШтрихкодToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles miRandomBarcode.Click
        ' Replaces whatever is in the barcode box, including several space-separated codes, with
        ' one generated code.
        txt_barcode.Text = barcodes.randomShtrihCode("", True, Nothing)
    End Sub

    ''' <summary>
    ''' Builds a scale barcode from the weight prefix, the PLU padded to five digits, five zeros and
    ''' a check digit. For example, PLU "42" becomes "00042", giving prefix &amp; "0004200000"
    ''' followed by the value controlSumEAN13 returns for that string.
    ''' </summary>
    Private Sub ШтрихкодДляВесовыхТоваровToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles miWeightBarcode.Click
        Try
            Dim _PLU As String = InputBox("Введите код товара (PLU), который указан для этого товара в весах.")
            ' InputBox returns an empty string on cancel, so cancelling is reported as a wrong
            ' length.
            If _PLU.Length = 0 Or _PLU.Length > 5 Then
                MessageBox.Show("Длинна кода должна быть от 1 до 5 символов", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ' The numeric check comes after the length check, so at most five characters ever
            ' reach CInt.
            If Not IsNumeric(_PLU) Then
                MessageBox.Show("Код товара может содержать только цифры", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            Dim _PLUstr As String = CyvaZa.devices.barcodeScaner.weightBarcodePrefix & CInt(_PLU).ToString("00000") & "00000"
            ' The check digit is computed over the string built so far and appended last.
            _PLUstr = _PLUstr & barcodes.controlSumEAN13(_PLUstr)

            txt_barcode.Text = _PLUstr
        Catch ex As Exception
            frm_errorMsg.error("Ошибка генерации ШК для весового товара", ex, True)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Indices 1 and 2 are sets and 3 is a good with modifications. Their stock is derived, so only a
    ''' warning is shown and the new-good hint is skipped.
    ''' </summary>
    Private Sub txt_stock_MouseHover(sender As Object, e As System.EventArgs) Handles txt_stock.MouseHover
        If cmo_setStatus.SelectedIndex = 1 Or cmo_setStatus.SelectedIndex = 2 Then
            Funcs.showTip("Изменение остатка для комплекта недопустимо", "Для комплектов изменение остатка недопустимо, остаток рассчитывается автоматически," & vbNewLine &
                    "исходя из количества товаров, входящих в его состав.", txt_stock, ToolTipIcon.Warning, manual:=False, position:=Funcs.TipPosition.bottom)
            Exit Sub
        ElseIf cmo_setStatus.SelectedIndex = 3 Then
            Funcs.showTip("Изменение остатка для этого товара недоступно", "Этот товар имеет модификации, остатки для которых изменяются индивидуально. " & vbNewLine &
                    "Общий остаток расчитывается автоматически.", txt_stock, ToolTipIcon.Warning, manual:=False, position:=Funcs.TipPosition.bottom)
            Exit Sub
        End If

        ' -1 marks a card not yet saved. For a saved good with an ordinary status, hovering shows
        ' nothing.
        If Me._goodId = -1 Then
            'товар еще не заведен
            Funcs.showTip("Обратите внимание", "Если вы добавляете новый товар в накладную, не изменяйте его первоначальный остаток," & vbNewLine &
                   " а укажите количество в накладной.", txt_stock, ToolTipIcon.Info, manual:=True, position:=Funcs.TipPosition.bottom)
        End If
    End Sub

    Private Sub txt_name_MouseHover(sender As Object, e As System.EventArgs) Handles txt_name.MouseHover
        Funcs.showTip("Наименование товара", "Введите в это поле название товара. Например 'Телевизор Samsung HD-1277UDH'", txt_name, ToolTipIcon.Info, manual:=True, position:=Funcs.TipPosition.bottom)
    End Sub

    Private Sub txt_barcode_MouseHover(sender As Object, e As System.EventArgs) Handles txt_barcode.MouseHover
        Funcs.showTip("Штрих-код", "Отсканируйте штрих-код или введите его вручную. Можно указать несколько штрих-кодов через пробел." & vbNewLine & "Если у товара нет штрих-кода, оставьте пустым или сгенерируйте с помощью кнопки справа.", txt_barcode, ToolTipIcon.Info, manual:=True, position:=Funcs.TipPosition.bottom)
    End Sub

    Private Sub cmd_category_MouseHover(sender As Object, e As System.EventArgs) Handles cmd_category.MouseHover
        Funcs.showTip("Категория товара", "Нажмите, чтобы выбрать категорию для Вашего товара. От выбранной категории " & vbNewLine & "могут зависеть свойства товара, например, количество знаков после запятой.", cmd_category, ToolTipIcon.Info, manual:=True, position:=Funcs.TipPosition.bottom)
    End Sub

    Private Sub txt_price_MouseHover(sender As Object, e As System.EventArgs) Handles txt_price.MouseHover
        ' Only index 2 gets the warning and returns; every other status falls through to the
        ' ordinary retail price hint.
        If cmo_setStatus.SelectedIndex = 2 Then
            Funcs.showTip("Цена для такого комплекта не подлежит изменению", "Расчет стоимости комплекта с типом ""Продавать и списывать товары из комплекта""" & vbNewLine &
                   "происходит автоматически, исходя из стоимости, количества и скидки входящих в его состав товаров.", txt_price, ToolTipIcon.Warning, manual:=False, position:=Funcs.TipPosition.bottom)
            Exit Sub
        End If

        Funcs.showTip("Розничная цена", "Укажите цену, по который Вы будете продавать этот товар покупателям.", txt_price, ToolTipIcon.Info, manual:=True, position:=Funcs.TipPosition.bottom)
    End Sub

    ''' <summary>
    ''' Resets fromWaybill so that the flag does not carry over to the form's next use.
    ''' </summary>
    Private Sub frm_goodCard_Closed() Handles Me.Closed
        Me.fromWaybill = False
    End Sub

    Private Sub txt_lastInPrice_MouseHover(sender As Object, e As EventArgs) Handles txt_lastInPrice.MouseHover
        Funcs.showTip("Последняя закупочная цена для товара", "Изменение закупочной цены возможно только в накладной на поступление.", txt_lastInPrice, ToolTipIcon.Info, manual:=False, position:=Funcs.TipPosition.bottom)
    End Sub

    ''' <summary>
    ''' Reloads the history each time the action filter changes.
    ''' </summary>
    Private Sub cmo_historyAction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_historyAction.SelectedIndexChanged
        loadHistory()
    End Sub

    ''' <summary>
    ''' Mirrors the button's text into its tooltip, so a category name that does not fit on the
    ''' button can still be read in full.
    ''' </summary>
    Private Sub cmd_category_TextChanged(sender As Object, e As EventArgs) Handles cmd_category.TextChanged
        Me.ToolTip1.SetToolTip(cmd_category, cmd_category.Text)
    End Sub

    Private Sub txt_price_TextChanged(sender As Object, e As EventArgs) Handles txt_price.TextChanged

    End Sub

    ''' <summary>
    ''' For a certificate, the name is rebuilt on every change of the nominal, overwriting anything
    ''' typed into the name box.
    ''' </summary>
    Private Sub txt_certNominal_TextChanged(sender As Object, e As EventArgs) Handles txt_certNominal.TextChanged
        If selectedGoodType = GoodTypes.certificate Then
            txt_name.Text = "Подарочный сертификат " & txt_certNominal.Text
        End If
    End Sub

    ''' <summary>
    ''' Only certificates get this hint, matching the automatic naming driven by
    ''' txt_certNominal_TextChanged.
    ''' </summary>
    Private Sub txt_name_Click(sender As Object, e As EventArgs) Handles txt_name.Click
        If selectedGoodType = GoodTypes.certificate Then
            Funcs.showTip("Автоматическое название", "Название для этого товара будет установлено автоматически", txt_name, ToolTipIcon.Info, manual:=False, position:=Funcs.TipPosition.bottom)
        End If
    End Sub


End Class
End Namespace
