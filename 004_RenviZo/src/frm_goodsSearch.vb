Namespace RenviZo
''' <summary>
''' Поиск товара для другой формы. Выбранный товар добавляется в таблицу вызывающей формы новой
''' строкой с ИД товара в ячейке 0; остальное заполняет обработчик RowsAdded этой таблицы.
''' </summary>
Public Class frm_goodsSearch
    Private _target As DataGridView
    Private _showServices As Boolean
    Private _closeAfterAdd As Boolean
    Private _countColumn As Integer = -1
    Private _excludeTypes As New List(Of Integer)
    ''' <summary>
    ''' Все действующие товары, загружаются один раз при каждом вызове _showMe.
    ''' </summary>
    Private goods As New List(Of DataRow)
    Private Const maxRowsShown As Integer = 1000

    ''' <summary>
    ''' target - таблица, куда добавляется товар; query - начальный запрос. showPrice/showInPrice
    ''' показывают цену и закупочную цену, showServices включает услуги в список. closeAfterAdd
    ''' закрывает окно после добавления, addSingleAtOnce добавляет товар без показа окна, если
    ''' запросу отвечает один товар, multiSelect разрешает выбрать несколько товаров. countColumn
    ''' (-1 - нет): товар, который уже есть в таблице, не добавляется второй строкой, а увеличивает
    ''' количество в этом столбце на 1. excludeTypes - типы товаров (goods_type), которых нет в списке.
    ''' </summary>
    Public Sub _showMe(target As DataGridView, query As String, showPrice As Boolean, showInPrice As Boolean,
                       showServices As Boolean, closeAfterAdd As Boolean, addSingleAtOnce As Boolean, multiSelect As Boolean,
                       countColumn As Integer, excludeTypes As Integer())
        Try
            _target = target
            _showServices = showServices
            _closeAfterAdd = closeAfterAdd
            _countColumn = countColumn
            _excludeTypes = If(IsNothing(excludeTypes), New List(Of Integer), excludeTypes.ToList)
            cGoodPrice.Visible = showPrice
            cGoodInPrice.Visible = showInPrice
            dg_goods.MultiSelect = multiSelect

            If Not loadGoods(showInPrice) Then Exit Sub
            txt_search.Text = If(IsNothing(query), "", query.Trim)
            Dim found As List(Of DataRow) = findGoods(txt_search.Text)
            If addSingleAtOnce And txt_search.TextLength > 0 Then
                ' A scanned barcode that belongs to exactly one good is taken even when other
                ' barcodes contain it.
                Dim exact = found.Where(Function(r) r("barcode").ToString = searchCode(txt_search.Text)).ToList
                If exact.Count = 1 Then found = exact
                If found.Count = 1 Then
                    addGood(CInt(found(0)("id")))
                    Exit Sub
                End If
            End If
            showGoods(found)
            Me.ShowDialog()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка поиска товаров", ex, True)
        End Try
    End Sub

    Private Function loadGoods(withInPrice As Boolean) As Boolean
        Dim q As String = "SELECT ag.id, ag.barcode, ag.name, ag.group_name, ag.price, " &
            If(withInPrice, "agwilp.in_price", "0") & " as in_price, ag.stock, ag.goods_type FROM active_goods as ag" &
            If(withInPrice, " LEFT JOIN active_goods_with_lastInPrice as agwilp ON agwilp.id=ag.id", "") & " ORDER by ag.name"
        Dim ds As DataSet = SQL.SQLSelect(q)
        If IsNothing(ds) Then
            MessageBox.Show("Не удалось получить список товаров.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        goods = ds.Tables(0).AsEnumerable.Where(Function(r) Not _excludeTypes.Contains(CInt(r("goods_type"))) And
                                                   (_showServices Or CInt(r("goods_type")) <> tellavel.db.goodsAndCategories.goodsTypes.service)).ToList
        Return True
    End Function

    ''' <summary>
    ''' A weight label (prefix, item code, weight, check digit) is looked up by the barcode the good
    ''' card gives such goods: prefix, item code, "00000" and a check digit.
    ''' </summary>
    Private Shared Function searchCode(text As String) As String
        Dim prefix As String = CyvaZa.devices.barcodeScaner.weightBarcodePrefix
        If prefix.Length > 0 AndAlso text.Length = 13 AndAlso text.StartsWith(prefix) AndAlso barcodes.isCorrectBarcode(text) Then
            Dim plu As String = text.Substring(0, 7) & "00000"
            Return plu & barcodes.controlSumEAN13(plu)
        End If
        Return text
    End Function

    ''' <summary>
    ''' Every word of the query must occur in the name, in any case, or the query must occur in the
    ''' barcode. An empty query, or one of % only, gives all goods.
    ''' </summary>
    Private Function findGoods(text As String) As List(Of DataRow)
        Dim words As String() = text.Replace("%", " ").ToLower.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If words.Length = 0 Then Return goods
        Dim code As String = searchCode(text.Trim)
        Return goods.Where(Function(r) r("barcode").ToString.Contains(code) Or
                               words.All(Function(w) r("name").ToString.ToLower.Contains(w))).ToList
    End Function

    Private Sub showGoods(found As List(Of DataRow))
        dg_goods.Rows.Clear()
        For Each r As DataRow In found.Take(maxRowsShown)
            dg_goods.Rows.Add(r("id"), r("barcode"), r("name"), r("group_name"), r("price"), r("in_price"), r("stock"))
        Next
        lbl_found.Text = "Найдено: " & found.Count & If(found.Count > maxRowsShown, ", показаны первые " & maxRowsShown, "")
    End Sub

    Private Sub startSearch() Handles cmd_search.Click, txt_search.TextChanged
        showGoods(findGoods(txt_search.Text))
    End Sub

    ''' <summary>
    ''' Adds one good to the caller's grid, or adds 1 to the count of its visible row when a count
    ''' column was given.
    ''' </summary>
    Private Sub addGood(goodId As Integer)
        If _countColumn <> -1 Then
            For Each r As DataGridViewRow In _target.Rows
                If r.Visible AndAlso CInt(Val(r.Cells(0).Value)) = goodId Then
                    r.Cells(_countColumn).Value = CDec(Val(r.Cells(_countColumn).Value)) + 1
                    Exit Sub
                End If
            Next
        End If
        Funcs.addFilledRow(_target, goodId)
    End Sub

    Private Sub cmd_add_Click() Handles cmd_add.Click, dg_goods.CellDoubleClick
        Try
            If dg_goods.SelectedRows.Count = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотябыОдинТовар), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            For Each r As DataGridViewRow In dg_goods.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(x) x.Index).ToList
                addGood(CInt(r.Cells(cGoodId.Index).Value))
            Next
            If _closeAfterAdd Then
                Me.Close()
            Else
                txt_search.Select()
                txt_search.SelectAll()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка добавления товара", ex, True)
        End Try
    End Sub

    Private Sub cmd_close_Click() Handles cmd_close.Click
        Me.Close()
    End Sub

    Private Sub frm_goodsSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                cmd_close_Click()
            Case Keys.Enter
                e.SuppressKeyPress = True
                cmd_add_Click()
            Case Keys.Down
                If txt_search.Focused And dg_goods.RowCount > 0 Then dg_goods.Select() : e.Handled = True
        End Select
    End Sub

    Private Sub frm_goodsSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        translateForm(Me, txt_search, lbl_found)
        setButtonStyle(cmd_add, cmd_close, New Button() {cmd_search}, Nothing)
    End Sub

    Private Sub frm_goodsSearch_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Me.Visible Then Exit Sub
        txt_search.Select()
        txt_search.SelectionStart = txt_search.TextLength
    End Sub

End Class
End Namespace
