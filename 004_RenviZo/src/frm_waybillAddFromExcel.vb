Imports System.Data.OleDb

Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_waybillAddFromExcel
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmo_match4 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_match4column As System.Windows.Forms.Label
    Friend WithEvents num_match4 As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Dim at class level declares a Private field. It holds Nothing until something assigns it, so
    ''' any code that reads it must run after that assignment.
    ''' </summary>
    Dim waybillForm As frm_waybillCard
    ''' <summary>
    ''' These three Integer fields start at 0 when the form is created. Any read that happens before
    ''' a value is stored gets 0.
    ''' </summary>
    Dim sGroupSet, sGroupSetIfEmpty, sGroupSetIfNew As Integer
    ''' <summary>
    ''' Each template is one XML file in this folder, named after the template. The copy of the
    ''' chosen document is empty until cmd_open has run.
    ''' </summary>
    Dim templatesPath As String = Paths.AppDataPath & "\Templates\ExcelImportToWaybill"
    Dim tempExcelFilePath As String = String.Empty

    ''' <summary>
    ''' Opens the import for the waybill card frm; the lines read from the document go into its
    ''' grid, and the card recalculates its totals after this returns.
    ''' </summary>
    Public Sub _show(frm As frm_waybillCard)
        waybillForm = frm
        IO.Directory.CreateDirectory(templatesPath)
        ShowDialog()
    End Sub

    Private Sub cmd_open_Click(sender As Object, e As EventArgs) Handles cmd_open.Click
        Try
            Dim op As New OpenFileDialog With {.Title = "Выберите документ", .Filter = "Книга Excel |*.xls; *.xlsx;|Все файлы|*.*"}
            If op.ShowDialog() <> DialogResult.OK Then Exit Sub
            txt_pathToExcelFile.Text = op.FileName
            tempExcelFilePath = getSheetsFromDocument(cmo_dataSheet, op.FileName)
            For Each g As GroupBox In {g_sheetWithData, g_collumns, g_parametrs, g_oldGoods, GroupBox1}
                g.Enabled = tempExcelFilePath.Length > 0
            Next
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка при выборе документа", ex, True)
        End Try
    End Sub

    Private Sub r_selectedSheet_CheckedChanged(sender As Object, e As EventArgs) Handles r_selectedSheet.CheckedChanged
        cmo_dataSheet.Enabled = r_selectedSheet.Checked
    End Sub

    ''' <summary>
    ''' Adds one waybill line per sheet row. A row that meets every "already in the catalog"
    ''' condition gets that good's id, and the card fills name, category and the missing prices
    ''' from the catalog. Any other row with a name becomes a new good (a line without id), which
    ''' the card adds to the catalog when the waybill is saved. Price 1-3, the currency price and
    ''' the comment have no place in a waybill line, so their columns only decide "skip if empty".
    ''' </summary>
    Private Sub loadDataFromDocument()
        Try
            Dim wb As NPOI.SS.UserModel.IWorkbook
            Using excelStream As New IO.FileStream(tempExcelFilePath, IO.FileMode.Open, IO.FileAccess.Read)
                If tempExcelFilePath.EndsWith(".xlsx") Then wb = New NPOI.XSSF.UserModel.XSSFWorkbook(excelStream) Else wb = New NPOI.HSSF.UserModel.HSSFWorkbook(excelStream)
            End Using
            Dim sheet As NPOI.SS.UserModel.ISheet = wb.GetSheetAt(If(r_activeSheet.Checked, wb.ActiveSheetIndex, cmo_dataSheet.SelectedIndex))
            ' The match combos list "-не выбран-", barcode, name, then the switched-on extra fields
            ' in order, as Load fills them.
            Dim fields As New List(Of String) From {"", "barcode", "name"}
            For c = 1 To 5
                If goodsProperty.ExtCollumnIsOn(c) Then fields.Add("ext" & c)
            Next
            Dim matchCmo() As ComboBox = {cmo_match1, cmo_match2, cmo_match3, cmo_match4}
            Dim matchNum() As NumericUpDown = {num_match1, num_match2, num_match3, num_match4}
            Dim skipIfEmpty As New Dictionary(Of NumericUpDown, CheckBox) From {{num_count, chk_countNextIfEmpty}, {num_inPrice, chk_inPriceNextIfEmpty}, {num_comment, chk_commentNextIfEmpty},
                {num_ext1, chk_ext1NextIfEmpty}, {num_ext2, chk_ext2NextIfEmpty}, {num_ext3, chk_ext3NextIfEmpty}, {num_ext4, chk_ext4NextIfEmpty}, {num_ext5, chk_ext5NextIfEmpty},
                {num_price1, chk_price1NextIfEmpty}, {num_price2, chk_price2NextIfEmpty}, {num_price3, chk_price3NextIfEmpty}, {num_priceC, chk_priceCNextIfEmpty}}
            If r_priceFromColumn.Checked Then skipIfEmpty.Add(num_price, chk_PriceNextIfEmpty)
            Dim catalog As DataTable = SQLSelect("SELECT id, barcode, name, ext1, ext2, ext3, ext4, ext5 FROM active_goods").Tables(0)
            Dim categories As New Dictionary(Of Integer, DataRow)
            Dim dg As DataGridView = waybillForm.dg_goodsList
            Dim importCount As Integer = 0

            For id = 0 To sheet.LastRowNum
                Dim r As NPOI.SS.UserModel.IRow = sheet.GetRow(id)
                If IsNothing(r) Then Continue For
                ' The value of the column set in num (numbered from 1), or Nothing when no column
                ' is set or the cell is empty.
                Dim cell = Function(num As NumericUpDown) As Object
                               If num.Value < 1 Then Return Nothing
                               Dim v As Object = getValueFromExcelCell(r.GetCell(CInt(num.Value) - 1), False)
                               Return If(IsNothing(v) OrElse v.ToString.Trim.Length = 0, Nothing, v)
                           End Function
                If skipIfEmpty.Any(Function(p) p.Key.Value > 0 And p.Value.Checked And IsNothing(cell(p.Key))) Then Continue For

                Dim conds = (From i In Enumerable.Range(0, 4) Where matchCmo(i).SelectedIndex > 0 And matchNum(i).Value > 0
                             Select New With {.field = fields(matchCmo(i).SelectedIndex), .value = If(cell(matchNum(i)), "").ToString.Trim}).ToList
                Dim good As DataRow = Nothing
                If conds.Any Then good = catalog.AsEnumerable.FirstOrDefault(Function(g) conds.All(Function(k) String.Equals(g(k.field).ToString.Trim, k.value, StringComparison.OrdinalIgnoreCase)))
                Dim name As Object = cell(num_name)
                If IsNothing(good) And IsNothing(name) Then Continue For

                Dim inPrice As Object = If(IsNothing(cell(num_inPrice)), Nothing, CObj(CDec(Val(cell(num_inPrice)))))
                Dim count As Decimal = If(num_count.Value > 0, Val(cell(num_count)), 1)
                Dim price As Object = Nothing
                If r_priceFromColumn.Checked And Not IsNothing(cell(num_price)) Then price = CDec(Val(cell(num_price)))
                If r_priceFromInPrice.Checked And Not IsNothing(inPrice) Then price = RoundSumm(inPrice * num_priceCoef.Value, If(chk_roundPrice.Checked, num_roundPriceTo.Value, 0))
                ' An empty price or purchase price of a catalog good is filled from the catalog.
                If Not IsNothing(good) Then
                    If chk_forOldGoodsUseOldPrice.Checked Then price = Nothing
                    ' The card's RowsAdded sees the id and fills the line from the catalog.
                    Funcs.addFilledRow(dg, good("id"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, inPrice, count, Nothing, Nothing, Nothing, price)
                    importCount += 1
                    Continue For
                End If

                Dim barcode As String = If(cell(num_barcode), "").ToString.Trim
                If barcode.Length = 0 And num_barcode.Value > 0 Then
                    If r_barcodeNextIfEmpty.Checked Then Continue For
                    If r_barcodeAutoGenerate.Checked Then barcode = barcodes.randomShtrihCode("", True, Nothing)
                End If

                Dim gr As Integer = sGroupSet
                If r_groupFromCollumn.Checked Then
                    Dim groupName As Object = cell(num_group)
                    If IsNothing(groupName) Then
                        If r_groupNextIfEmpty.Checked Then Continue For
                        gr = sGroupSetIfEmpty
                    Else
                        gr = frm_goodsAddToCatalogFromExcel.checkGoodGroupInBase(groupName.ToString, -1)
                        If gr = -1 Then gr = If(r_groupAddToBaseIfNew.Checked, frm_goodsAddToCatalogFromExcel.createGoodGroup(groupName.ToString, 0), sGroupSetIfNew)
                    End If
                End If
                If Not categories.ContainsKey(gr) Then categories(gr) = SQLSelectWithParams("SELECT name, digits, goods_type FROM goodsCategories WHERE id=@id", New System.Data.SQLite.SQLiteParameter("@id", gr)).Tables(0).AsEnumerable.FirstOrDefault
                Dim cat As DataRow = categories(gr)
                If IsNothing(cat) Then Continue For

                Dim ext() As String = {num_ext1, num_ext2, num_ext3, num_ext4, num_ext5}.Select(Function(n) If(cell(n), "").ToString).ToArray
                Dim newRow As Integer = dg.Rows.Add(Nothing, Nothing, barcode, cat("name").ToString, name.ToString.Trim, ext(0), ext(1), ext(2), ext(3), ext(4),
                                                    If(inPrice, 0D), count, Nothing, cat("digits"), cat("goods_type"), If(price, 0D))
                dg.Rows(newRow).Cells(3).Tag = gr
                dg.Rows(newRow).Cells(waybillForm.cModId.Index).Value = -1
                importCount += 1
            Next

            showNotification("Данные успешно загружены", "Из Excel в накладную добавлено строк: " & importCount, 10, False)
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка при загрузке данных из документа в накладную", ex, True)
        End Try
    End Sub

End Class
End Namespace
