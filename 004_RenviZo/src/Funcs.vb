' Shared helpers for the shop application: stock, price and discount calculations against the
' SQLite database, SQL literal formatting, Excel import support, grid, tooltip and notification UI
' helpers, and file, path and network utilities. Database helpers build SQL text by concatenation
' and use SummSQL, dateSQL and TextSQL to turn decimals, dates and strings into literals, so
' values must pass through those before being spliced in. Many methods catch their own exceptions,
' log or show them, and return a fallback value (0, -1, Nothing, String.Empty, True or False)
' instead of throwing, so callers must check that value. Shared state lives in currDataPath, which
' Paths.AppDataPath fills lazily, and in Main's tooltip and notification queue, which showTip and
' notification.show write to. Nested types group partner contact data, XML conversion, type
' conversion, file moves and well-known paths.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization
Imports RenviZo.Cls
Imports Gma.QrCodeNet.Encoding
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip

Namespace RenviZo
Public Class Funcs

    ''' <summary>
    ''' Backing value for Paths.AppDataPath; when Nothing or empty the getter replaces it with the
    ''' all-users application data folder, and the setter writes it directly.
    ''' </summary>
    Public Shared currDataPath As String
    ''' <summary>
    ''' Where showTip places the tooltip relative to the control: bottom and right get an offset
    ''' from the control's size, nearCursor follows the mouse, center uses the overload with no
    ''' offset, and top and underBalloon fall through with a zero offset.
    ''' </summary>
    Public Enum TipPosition
        bottom
        top
        center
        right
        underBalloon
        nearCursor
    End Enum

    ''' <summary>
    ''' Queued popup message; it only holds data, and whatever consumes Main.notifications is what
    ''' displays it.
    ''' </summary>
    Public Class notification
        Public title As String = String.Empty
        Public text As String = String.Empty
        Public delay As Integer = 10
        Public isHelp As Boolean = False

        Public Sub show()
            Dim showHelp As Boolean = CyvaZa.design.showHelp

            ' Help notifications are dropped when the help setting is off; ordinary ones are
            ' always queued.
            If isHelp And Not showHelp Then Return
            Main.notifications.Enqueue(Me)

        End Sub
    End Class

    ''' <summary>
    ''' Converts the control's client origin to screen coordinates and moves down by its height,
    ''' giving the screen point just below its lower-left corner.
    ''' </summary>
    Public Shared Function bottomLeftCorner(cnt As System.Windows.Forms.Control) As Point

        Return New Point(cnt.PointToScreen(New Point(0, 0)).X, cnt.PointToScreen(New Point(0, 0)).Y + cnt.Height)

    End Function

    ''' <summary>
    ''' Builds a .NET numeric format string for quantities. With zero-hiding the custom format '0.'
    ''' followed by digits '#' signs shows only significant decimals (3 gives '0.###', so 2.5 prints
    ''' as 2.5); otherwise the standard 'N' format shows exactly that many decimals with group
    ''' separators (N3 prints 2.500). More than 10 digits always uses the custom format regardless
    ''' of the setting.
    ''' </summary>
    Public Shared Function countFormat(digits As Integer) As String

        Dim hideZeros As Boolean = Main.hideZerosInCount
        If digits > 10 Then hideZeros = True

        If hideZeros Then

            Return "0." & StrDup(digits, "#")

        Else

            Return "N" & digits

        End If

    End Function

    ''' <summary>
    ''' Points earned by a sale, reduced in proportion to returned items: each journal row
    ''' contributes points × (count − returnCount) / count, so 10 points on 4 items with 1 returned
    ''' gives 7.5. Multiplying by 1.0 makes SQLite divide in floating point instead of truncating
    ''' integers. TOTAL yields 0.0 rather than NULL when nothing matches, and without GROUP BY the
    ''' query returns one row. Returns 0 when the deposit system is off or the query fails.
    ''' </summary>
    Public Shared Function bonusForSale(saleId As Integer) As Decimal

        Try
            If CyvaZa.discount.depositSystemOn Then
                Dim ds As DataSet = SQLSelect("select TOTAL((dj.points * 1.0) / swr.count * (swr.count - swr.returnCount)) as points FROM sales as s, sale_items as si, deposit_journal as dj" & vbTab &
                                              ", sales_with_returns as swr WHERE s.id = si.sale_id And si.id = dj.sale_item_id And swr.id = si.id And dj.is_deleted = 0 And si.is_deleted = 0 And s.is_deleted = 0 and s.id=" & saleId)
                If ds.Tables(0).Rows.Count > 0 Then
                    Return ds.Tables(0).Rows(0)("points")
                End If
            End If

        Catch ex As Exception
            frm_errorMsg.error("Не удалось получить сумму баллов за продажу", ex, False)
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Kind of action behind a stock change; its value is written into
    ''' stockChangesByActions_journal and, for sale, makes AddToGoodStock set certificate status.
    ''' </summary>
    Public Enum parentAtionsType
        unknown
        sale 'продажа
        sale_return 'возврат по продаже
        write_off 'списание
    End Enum

    ''' <summary>
    ''' Adds count (negative to subtract) to stock according to the good's category type and set
    ''' status read from goods and goodscategories. Plain goods and certificates change their own
    ''' row, a set changes each component scaled by its quantity in the set, and an assortment
    ''' changes only the modification named by modId. Returns False only when an exception occurs;
    ''' failed UPDATEs are just logged and the result is still True.
    ''' </summary>
    Public Shared Function AddToGoodStock(goodId As Integer, count As Decimal, Optional ByVal parentAction As parentAtionsType = parentAtionsType.unknown, Optional ByVal parentActionId As Integer = -1, Optional ByVal modId As Integer = -1) As Boolean

        Try
            ' Rows(0) throws when the good id does not exist; the catch turns that into False.
            Dim t As DataTable = SQLSelect("SELECT g.set_status, gc.goods_type, g.id FROM goods as g, goodscategories as gc WHERE g.group_id=gc.id and g.id=" & goodId).Tables(0)
            Dim isSet As Integer = t.Rows(0)(0)
            Dim goodType As Integer = t.Rows(0)(1)

            PublicSub.Nlogger.Debug("изменение остатка товара. id: " & goodId & ", qty: " & count & ", goodType: " & goodType)

            Select Case goodType
                ' Only these stock-tracked types look at set status; services fall into an empty
                ' case and change nothing.
                Case tellavel.db.goodsAndCategories.goodsTypes.singleOrBundle, tellavel.db.goodsAndCategories.goodsTypes.weight, tellavel.db.goodsAndCategories.goodsTypes.parts, tellavel.db.goodsAndCategories.goodsTypes.alcohol, tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv, tellavel.db.goodsAndCategories.goodsTypes.strongAlcohol
                    Select Case isSet

                        Case tellavel.db.goodsAndCategories.goodsSetStatuses.single 'Обычный товар
                            If Not SQLInsertUpdate("UPDATE goods SET stock=stock+(" & SummSQL(count) & ") WHERE id=" & goodId, True) Then PublicSub.Nlogger.Error("Ошибка изменения остатка для обычного товара")

                        ' A set has no stock of its own: each component row in good_sets moves by
                        ' count × component count, e.g. count −3 on a set holding 2 of a component
                        ' lowers that component by 6.
                        Case tellavel.db.goodsAndCategories.goodsSetStatuses.Set 'Сборный товар
                            ' Components whose category goods_type is 2 are left out of the query,
                            ' so their stock is never touched here.
                            Dim ds = SQLSelect("SELECT gs.good_id, gs.count FROM good_sets as gs, goods as g, goodsCategories as gc WHERE gs.parent_id=" & goodId & " and gs.is_deleted=0" &
                                                " and g.group_id=gc.id and gc.goods_type<>2 and gs.good_id=g.id").Tables(0)
                            For Each dr As DataRow In ds.Rows
                                Dim componentGoodId As Integer = dr(0)
                                Dim componentCount As Decimal = dr(1)
                                'Приход проводим только по товарам, не входящим в комплект
                                SQLInsertUpdate("UPDATE goods SET stock=stock+(" & SummSQL(count * componentCount) & ") WHERE id=" & componentGoodId, True)
                                ' The journal row tying the component change to the causing action
                                ' is written only when the caller passes a parent action id; the
                                ' default -1 means no journal entry.
                                If parentActionId <> -1 Then
                                    SQLInsertUpdate("INSERT INTO stockChangesByActions_journal (good_id, actionType, parentActionId, count) " &
                                                "VALUES (" & componentGoodId & ", " & parentAction & ", " & parentActionId & ", " & SummSQL(count * componentCount) & ")", True)
                                End If
                            Next

                        ' Logged as an error but not treated as a failure; the function still
                        ' returns True.
                        Case tellavel.db.goodsAndCategories.goodsSetStatuses.Bundle 'Товар из комплекта
                            PublicSub.Nlogger.Error("Списание товара типа 2 - не должно быть!")

                        Case tellavel.db.goodsAndCategories.goodsSetStatuses.Assortiment 'с модификациями
                            ' Modified goods keep stock per modification, so without modId nothing
                            ' is changed and only an error is logged.
                            If modId <> -1 Then 'если сделали отдельный вызов для модификаций
                                SQLInsertUpdate("UPDATE goods_modifications SET stock=stock+(" & SummSQL(count) & ") WHERE id=" & modId, True)
                            Else
                                PublicSub.Nlogger.Error("Списание товара " & goodId & " не было выполнено, т.к. модИд=-1 ")
                            End If

                    End Select

                Case tellavel.db.goodsAndCategories.goodsTypes.service

                ' Certificates change their own stock like plain goods, and a sale additionally
                ' sets status 1 on every certificate row of this good.
                Case tellavel.db.goodsAndCategories.goodsTypes.certificates 'сертификаты
                    If Not SQLInsertUpdate("UPDATE goods SET stock=stock+(" & SummSQL(count) & ") WHERE id=" & goodId, True) Then PublicSub.Nlogger.Error("Ошибка изменения остатка для обычного товара")

                    Select Case parentAction
                        Case parentAtionsType.sale
                            SQLInsertUpdate("UPDATE certificates SET status=1 WHERE good_id=" & goodId, True)
                    End Select

            End Select

            Return True
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка при изменении остатков товара")
            ZidiumHelper.sendError(ex, "Ошибка изменения остатков товара")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads the FileVersion resource of the running executable found in AppPath; returns the
    ''' literal text 'Error' instead of throwing, and gotoSite puts the result into its link.
    ''' </summary>
    Public Shared Function tellavelVersion() As String

        Try

            Return FileVersionInfo.GetVersionInfo(Paths.AppPath & "\" & IO.Path.GetFileName(Application.ExecutablePath)).FileVersion

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка получения версии программы")
            Return "Error"
        End Try

    End Function

    ''' <summary>
    ''' Converts a 1-based column number to spreadsheet letters in bijective base 26, which has no
    ''' zero digit. Subtracting 1 before Mod and before the division shifts each digit into 0–25: 28
    ''' gives (27 Mod 26) = 1 → 'B', then x = 27 \ 26 = 1 gives 'A', so 'AB'; 26 gives 'Z' alone. 0
    ''' returns an empty string.
    ''' </summary>
    Public Shared Function Num2ABC(x As Integer) As String
        If (x = 0) Then
            Return String.Empty
        End If
        Num2ABC = String.Empty
        Do
            Num2ABC = Chr(65 + (x - 1) Mod 26) & Num2ABC
            x = (x - 1) \ 26
        Loop While (x <> 0)
    End Function

    ''' <summary>
    ''' Lists the sheets of an Excel file into the combo box and returns the path of a temporary
    ''' copy that later reads should use. Copying to a name built from random text and a timestamp
    ''' under AppDataPath\temp lets the workbook open even if the original is held by another
    ''' program and keeps repeated imports apart. Returns String.Empty on an empty path, a failed
    ''' copy or any error, after telling the user what went wrong.
    ''' </summary>
    Public Shared Function getSheetsFromDocument(cmo As System.Windows.Forms.ComboBox, filePath As String) As String

        Try
            If filePath.Length = 0 Then Return String.Empty

            ' Only a name ending in lowercase '.xlsx' is read by the XSSF (OOXML) reader;
            ' everything else goes to the HSSF reader for the binary .xls format.
            Dim isExcel2007 As Boolean = filePath.EndsWith(".xlsx")
            'Делаем временную копию выбранного файла
            Dim tempPath As String = Paths.AppDataPath & "\temp\" & randomText(10, False) & Now.ToString("dd_MM_yyyy-HH_mm_ss") & If(isExcel2007, ".xlsx", ".xls")
            ' Copy overwrites a leftover file of the same name; the exists check returns early if
            ' the copy left nothing.
            File.Copy(filePath, tempPath, True)
            If Not File.Exists(tempPath) Then Return String.Empty

            Dim wb As NPOI.SS.UserModel.IWorkbook
            ' The stream is closed when Using ends, so the workbook is built from it inside the
            ' block and sheet names are read afterwards from the workbook object.
            Using fs As New FileStream(tempPath, FileMode.Open, FileAccess.Read)
            If IsNothing(fs) Then Return String.Empty

            If isExcel2007 Then
                wb = New NPOI.XSSF.UserModel.XSSFWorkbook(fs)
            Else
                wb = New NPOI.HSSF.UserModel.HSSFWorkbook(fs)
            End If
            End Using

            Dim cntOfSheets As Integer = wb.NumberOfSheets
            ' The combo box is cleared first so it only ever shows the sheets of the current file.
            cmo.Items.Clear()
            For ii = 0 To cntOfSheets - 1
                cmo.Items.Add(wb.GetSheetName(ii))
            Next

            Return tempPath

        Catch ex As Exception

            ' NPOI messages are compared in lowercase against known texts to give specific advice;
            ' any other error gets a generic report and message.
            Dim msg As String = ex.Message.ToLower

            If msg = "Unexpected missing row when some rows already present, the file is wrong".ToLower Then

                MessageBox.Show("При загрузки данных из документа возникла ошибка, возможно, документ имеет некорректный формат." & vbNewLine & vbNewLine &
                                "Откройте документ в Excel и сохраните под другим именем. После этого попробуйте загрузить сохраненный документ." & vbNewLine & vbNewLine &
                                "Если ошибка часто повторяется, обратитесь в службу поддержки.",
                                "TELLAVEL.Market -  Загрузка из Excel", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ElseIf msg = "The supplied spreadsheet seems to be Excel 5.0/7.0 (BIFF5) format. POI only supports BIFF8 format (from Excel versions 97/2000/XP/2003)".ToLower Then

                MessageBox.Show("Открываемый документ имеет очень старый формат (Excel 5.0/7.0)." & vbNewLine & vbNewLine &
                                "Откройте документ в Excel и сохраните под другим именем в формате 'Книга Excel 97-2003' или 'Книга Excel 2007-2016'. После этого попробуйте загрузить сохраненный документ." _
                    & vbNewLine & vbNewLine &
                                "Если ошибка часто повторяется, обратитесь в службу поддержки.",
                                "TELLAVEL.Market -  Загрузка из Excel", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Else
                frm_errorMsg.error("Ошибка при открытии файла накладной", ex, False)
                MessageBox.Show("Не удалось открыть файл накладной из-за ошибке в документе. Попробуйте пересохранить документ и открыть заново или обратитесь в службу поддержки. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

        Return String.Empty

    End Function

    ''' <summary>
    ''' Validates text boxes in order and stops at the first non-numeric one, selecting its text,
    ''' beeping and showing an error tip below it, then returns False. Valid values are written back
    ''' trimmed, and empty boxes become '0' or stay empty depending on setZeroForEmpty. IsNumeric
    ''' follows the current culture, so the accepted decimal separator depends on system settings.
    ''' An unexpected exception is reported but still returns True.
    ''' </summary>
    Public Shared Function checkNumericFields(ByVal fields As TextBox(), Optional setZeroForEmpty As Boolean = True) As Boolean
        Try

            For Each fld As TextBox In fields
                Dim fldText As String = Trim(fld.Text)

                If fldText.Length = 0 Then
                    If setZeroForEmpty Then fld.Text = "0" Else fld.Text = String.Empty
                Else
                    If Not IsNumeric(fldText) Then

                        Beep()
                        fld.Select()
                        fld.SelectAll()
                        showTip("Неверное значение", "Проверьте и исправьте. Допустим ввод только числового значения.", fld, ToolTipIcon.Error, False, TipPosition.bottom)
                        Return False

                    Else
                        fld.Text = fldText
                    End If
                End If
            Next

            Return True

        Catch ex As Exception
            frm_errorMsg.error("Ошибка проверки числовых полей", ex, False)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns a cell's string or double, using the cached result for formula cells so no
    ''' evaluation is needed; booleans, blanks, errors and a missing cell give Nothing. With isDec
    ''' the value becomes Decimal through Decimal.TryParse in the current culture, or failing that
    ''' through Val, which reads a leading number with a dot separator: '12abc' becomes 12 and 'abc'
    ''' becomes 0. Exceptions are logged and give Nothing.
    ''' </summary>
    Public Shared Function getValueFromExcelCell(cell As NPOI.SS.UserModel.ICell, Optional isDec As Boolean = False) As Object

        Try
            If IsNothing(cell) Then Return Nothing

            Dim value As Object = Nothing

            Select Case cell.CellType

                Case NPOI.SS.UserModel.CellType.String
                    value = cell.StringCellValue
                Case NPOI.SS.UserModel.CellType.Numeric
                    value = cell.NumericCellValue

                Case NPOI.SS.UserModel.CellType.Formula
                    Select Case cell.CachedFormulaResultType
                        Case NPOI.SS.UserModel.CellType.String
                            value = cell.StringCellValue
                        Case NPOI.SS.UserModel.CellType.Numeric
                            value = cell.NumericCellValue
                    End Select

            End Select

            If isDec And Not IsNothing(value) Then

                Dim result As Decimal = 0
                If Decimal.TryParse(value.ToString, result) Then
                    value = result
                Else
                    value = CDec(Val(value))
                End If

            End If

            Return value

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка при получении данных из ячейки документа Excel")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reprints the receipt of a stored sale. It loads the sale header, the items with quantities
    ''' reduced by returns from sales_with_returns, the payment sum for each method code 0 to 4 and
    ''' the deposit points, then hands all of it to printDocs.printShopCheck. Outside home mode a
    ''' user must authenticate first; if that fails userId stays -1 and printing still goes ahead.
    ''' </summary>
    Public Shared Sub printDocForSale(saleId As Integer, Optional isExtDoc As Boolean = False)

        Try

            PublicSub.Nlogger.Debug("Печать чека по номеру продажи")

            Dim t As DataTable = SQLSelect("SELECT discount, client_id, date_time, comment FROM sales WHERE id=" & saleId).Tables(0)
            Dim date_time As Date = t.Rows(0)("date_time")
            Dim discount As Decimal = t.Rows(0)("discount")
            Dim clientId As Integer = t.Rows(0)("client_id")
            Dim tComment As String = t.Rows(0)("comment").ToString

            ' Quantities are net of returns, so a reprint shows only what the customer kept.
            Dim goods As DataTable = SQLSelect("SELECT si.good_id, (si.count-swr.returnCount), si.price, si.discount, si.comment, si.mod_id FROM sale_items as si, sales_with_returns" &
                                                " as swr WHERE si.sale_id=" & saleId & " and si.is_deleted=0 and si.id=swr.id").Tables(0)

            ' One slot per payment method code; TOTAL returns 0.0 for a method with no payments,
            ' so every slot gets a number.
            Dim summs(4) As Decimal
            For i = 0 To 4
                Dim summ = SQLSelect("SELECT TOTAL(summ) FROM sales_payments WHERE is_deleted=0 and method=" & i & " and sale_id=" & saleId).Tables(0).Rows(0)(0)
                summs(i) = summ
            Next

            Dim prntSale = New printDocs With {.clientId = clientId}
            Dim userId As Integer = -1
            If CyvaZa.main.workMode <> CyvaZa.workModes.home Then
                Auth_user.doAuth(10, "unknown")
                If Auth_user.authSuccess Then userId = Auth_user.authUserId
            End If

            Dim sale_points As Decimal = 0

            ' Unlike bonusForSale, these points are not reduced by returns, and GROUP BY yields no
            ' row when nothing matches, in which case sale_points stays 0.
            If CyvaZa.discount.depositSystemOn Then
                Dim ds = SQLSelect("SELECT TOTAL(dj.points) as points FROM deposit_journal as dj, sales as s, sale_items as si" &
                                   " WHERE s.id= " & saleId & " and dj.is_deleted=0 and si.is_deleted=0 and s.is_deleted=0 and s.id=si.sale_id and dj.sale_item_id=si.id GROUP by s.id")

                If ds.Tables(0).Rows.Count > 0 Then

                    sale_points = ds.Tables(0).Rows(0)("points")

                End If
            End If

            ' The payments array starts with a 0 before the five method sums, so method code i
            ' sits at index i + 1.
            prntSale.printShopCheck(goods, saleId, {0, summs(0), summs(1), summs(2), summs(3), summs(4)}, 1, discount, 0, userId, isExtDoc, False, date_time, Nothing, tComment, sale_points)

        Catch ex As Exception
            frm_errorMsg.error("Ошибка печати чека для продажи", ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the largest discount percent allowed for a good as the smallest of 100, its category
    ''' max_discount, maxDiscountForAllGoods and, when the profit setting is on, the margin over the
    ''' last purchase price. Example: group 30, global 25, in price 80 and current price 100 give
    ''' margin 100 − 80 / 100 × 100 = 20, so 20. The profit flag comes from CyvaZa.discount and the
    ''' NOT_USE parameter is ignored. A zero price or a good not found returns 100; on error Nothing
    ''' converts to 0.
    ''' </summary>
    Public Shared Function maxDiscount(goodId As Integer, maxDiscountForAllGoods As Decimal, NOT_USE_disableDiscountOverProfit As Boolean, currentGoodPrice As Decimal) As Decimal

        Try
            If currentGoodPrice = 0 Then Return 100

            Dim checkProfit As Boolean = CyvaZa.discount.disableDiscountOverProfit
            Dim maxDiscountForGood As Decimal = 100

            Dim sqlCommand As String
            If checkProfit Then
                ' The last purchase price is joined in from active_goods_with_lastinPrice only
                ' when the profit limit is on, since the other query needs no price.
                sqlCommand = String.Format("SELECT gc.max_discount as group_discount,  agwip.in_price as in_price FROM goods as g, goodsCategories as gc, active_goods_with_lastinPrice as agwip WHERE agwip.id=g.id and g.group_id=gc.id and g.id={0}", goodId)
            Else
                sqlCommand = String.Format("SELECT gc.max_discount as group_discount FROM goods as g, goodsCategories as gc WHERE  g.group_id=gc.id and g.id={0}", goodId)
            End If

            Dim t As DataTable = SQLSelect(sqlCommand).Tables(0)

            If t.Rows.Count = 1 Then
                Dim dr As DataRow = t.Rows(0)

                Dim groupDiscount As Decimal = dr("group_discount")
                If maxDiscountForGood > groupDiscount Then maxDiscountForGood = groupDiscount

                If maxDiscountForGood > maxDiscountForAllGoods Then maxDiscountForGood = maxDiscountForAllGoods

                If checkProfit Then
                    Dim inPrice As Decimal = dr("in_price")
                    Dim profitDiscount As Decimal = 100 - ((inPrice / currentGoodPrice) * 100)
                    ' A purchase price above the selling price would give a negative margin;
                    ' clamping makes the result 0 instead.
                    If profitDiscount < 0 Then profitDiscount = 0
                    If maxDiscountForGood > profitDiscount Then maxDiscountForGood = profitDiscount
                End If
            End If

            Return maxDiscountForGood

        Catch ex As Exception
            Dim msg As String = "Ошибка при расчете максимальной скидки"
            frm_errorMsg.error(msg, ex, True)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Formats a date as a quoted 'yyyy-MM-dd HH:mm:ss' SQL literal; the fixed-width, year-first
    ''' form makes text order match time order.
    ''' </summary>
    Public Shared Function dateSQL(dateForSQL As Date) As String
        Return "'" & dateForSQL.ToString("yyyy-MM-dd HH:mm:ss") & "'"
    End Function

    ''' <summary>
    ''' Turns a decimal into an SQL numeric literal independent of the current culture. FormatNumber
    ''' writes 10 decimals with a leading zero and no grouping; any group separator is still
    ''' stripped and the culture's decimal separator replaced by '.', e.g. 1234.5 under a comma
    ''' culture becomes '1234,5000000000' and then '1234.5000000000'. On error Nothing is returned,
    ''' which concatenates as an empty string.
    ''' </summary>
    Public Shared Function SummSQL(summ As Decimal) As String
        Try

            Dim decimalSeparator As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Dim groupSeparator As String = CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator
            Dim summStr As String = FormatNumber(summ, 10, TriState.True, TriState.False, TriState.False)
            summStr = Replace(summStr, groupSeparator, "")
            summStr = Replace(summStr, decimalSeparator, ".")

            Return summStr

        Catch ex As Exception
            Dim msg As String = "Ошибка при конвертировании суммы для базы данных"
            frm_errorMsg.error(msg, ex, True)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The string overload parses with CDec in the current culture first, so '1,5' means 1.5 only
    ''' where comma is the decimal separator.
    ''' </summary>
    Public Shared Function SummSQL(summ As String) As String
        Try
            Return SummSQL(CDec(summ))
        Catch ex As Exception
            Dim msg As String = "Ошибка при конвертировании суммы для базы данных"
            frm_errorMsg.error(msg, ex, True)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Escapes text for a single-quoted SQL literal by doubling each apostrophe, e.g. O'Brien
    ''' becomes O''Brien; Nothing becomes an empty string. Surrounding quotes are not added.
    ''' </summary>
    Public Shared Function TextSQL(str As String) As String

        If IsNothing(str) Then str = String.Empty
        Dim newStr As String = Replace(str, "'", "''")
        If IsNothing(newStr) Then newStr = ""
        Return newStr

    End Function
    ''' <summary>
    ''' Reads a string of binary digits with the rightmost as weight 1: '101' gives 4 + 1 = 5. Every
    ''' character doubles the weight, but only '1' adds to the result, so other characters act as
    ''' zeros ('1x1' is also 5).
    ''' </summary>
    Public Shared Function ConvertFromBinary(input As String) As Integer
        Dim result As Integer = 0
        Dim chars As Char() = input.ToCharArray()
        Dim multiplier As Integer = 1
        For i As Integer = chars.Length - 1 To 0 Step -1
            Dim value As Integer = Val(chars(i))
            If value = 1 Then
                result = result + value * multiplier
            End If
            multiplier = multiplier * 2
        Next
        Return result
    End Function

    ''' <summary>
    ''' When the short-name setting is on, reduces 'Surname Name Patronymic' to 'Surname N. P.' by
    ''' splitting at the first two spaces, e.g. 'Smith John Paul' → 'Smith J. P.'. With two words
    ''' the patronymic part is empty, leaving 'Smith J. ' with a trailing space. A single word, or a
    ''' name starting with a space (empty surname), is returned unchanged; on error the original
    ''' name is returned.
    ''' </summary>
    Public Shared Function short_name(long_name As String) As String

        Dim result As String = long_name

        If Not CyvaZa.clients.useShortNames Then Return long_name

        Try

            Dim surn As String = String.Empty
            Dim name As String = String.Empty
            Dim otch As String = String.Empty

            ' The loop stops before the last character, so Mid at i + 1 never reads past the end
            ' of the name.
            For i As Integer = 1 To long_name.Length - 1

                If Mid(long_name, i, 1) = " " Then

                    If name.Length = 0 Then

                        name = Mid(long_name, i + 1, 1) & "."
                        surn = Mid(long_name, 1, i - 1)

                    Else

                        otch = Mid(long_name, i + 1, 1) & "."

                        Exit For

                    End If

                End If

            Next

            If surn.Length = 0 Then

                result = long_name

            Else
                result = surn & " " & name & " " & otch

            End If

        Catch ex As Exception
            Dim msg As String = "Ошибка при подготовке имени"
            frm_errorMsg.error(msg, ex, False)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Maps a zero-based position in the list of active users (not deleted, not kicked, ordered by
    ''' id) to that user's id. An index past the end throws inside the try, shows an error and
    ''' returns 0.
    ''' </summary>
    Public Shared Function id_from_active_user(ByVal activ_id As Integer) As Integer
        Try
            Dim ds As DataSet
            ds = SQLSelect("select id from users where is_deleted = '0' and is_kicked='0' order by id")
            Return ds.Tables(0).Rows(activ_id)(0)
        Catch ex As Exception
            Dim msg As String = "Ошибка при получении номера активного пользователя"
            frm_errorMsg.error(msg, ex, True)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Rounds summ up to the next multiple of coef, then to 2 decimals. Int floors, so negating
    ''' before and after turns it into a ceiling: 101.3 with coef 5 gives 101.3 / 5 = 20.26,
    ''' Int(−20.26) = −21, −21 × 5 = −105, negated 105. An exact multiple stays as is, and coef 0
    ''' only applies the 2-decimal rounding, which for Decimal uses banker's rounding at midpoints.
    ''' </summary>
    Public Shared Function RoundSumm(ByVal summ As Decimal, ByVal coef As Decimal) As Decimal

        Try
            Dim roundedSumm As Decimal

            If coef = 0 Then
                roundedSumm = summ
            Else
                roundedSumm = 0 - Int(0 - summ / coef) * coef
            End If

            roundedSumm = Math.Round(roundedSumm, 2)

            Return roundedSumm

        Catch ex As Exception
            Dim msg As String = "Ошибка при округлении суммы"
            frm_errorMsg.error(msg, ex, True)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Checks the PC clock against an online time service by loading its page in a hidden
    ''' WebBrowser and pumping messages for about 2 seconds (20 × 100 ms) so navigation can progress
    ''' on this thread. The time attribute is read as microseconds since 1970 (divided by 1000 for
    ''' AddMilliseconds), taken as UTC and converted to local time. Only a difference of more than
    ''' two days either way returns False and warns the user; a missing document or any exception
    ''' returns True.
    ''' </summary>
    Public Shared Function localTimeCorrect2() As Boolean
        Try

            Dim date_time As DateTime = DateTime.MinValue
            Dim Web As New System.Windows.Forms.WebBrowser
            Web.Navigate("https://nist.time.gov/actualtime.cgi?lzbc=siqm9b")

            For i As Integer = 1 To 20
                Threading.Thread.Sleep(100)
                Application.DoEvents()
            Next

            If Web.Document Is Nothing Then
                PublicSub.Nlogger.Debug("Документ пуст")
                Return True
            End If

            Dim webContent As String = Web.Document.GetElementsByTagName("html")(0).InnerText

            ' The lookbehind captures the characters after time= and an opening double quote, up
            ' to the closing quote, without the attribute name itself.
            Dim timeStr As String = Regex.Match(webContent, "(?<=\btime="")[^""]*").Value
            Dim millis As Double = Convert.ToInt64(timeStr) / 1000
            date_time = New DateTime(1970, 1, 1).AddMilliseconds(millis).ToLocalTime

            Debug.WriteLine("date_time from internet: " & date_time)

            ' True when the web time lies within two days of Now in either direction.
            Dim state As Boolean = (Now.AddDays(2) >= date_time) And (Now.AddDays(-2) <= date_time)
            If Not state Then frm_errorMsg.warning("Время ПК не соответствует действительности." & " ПК: " & Now.ToString("dd.MM.yyyy HH:mm") & ", Web: " & date_time.ToString("dd.MM.yyyy HH:mm"), "Время не соответствует действительности")

            Return state

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex)
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns the highest sales id, 0 when the table is empty and -1 when the query gives no
    ''' DataSet or fails, so callers can tell an empty history from an error.
    ''' </summary>
    Public Shared Function lastSaleNumber() As Integer

        Try
            Dim ds As DataSet = SQLSelect("SELECT  id FROM sales ORDER by id DESC LIMIT 1")

            If IsNothing(ds) Then
                PublicSub.Nlogger.Error("Возвращаю -1, т.к. ds=nothing")
                Return -1
            End If

            Return If(ds.Tables(0).Rows.Count = 0, 0, ds.Tables(0).Rows(0)(0))

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при получении номера последней продажи", ex, True)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Pings three public hosts one after another with a 10-second timeout each and returns True at
    ''' the first reply; False comes only after all three fail, which can take up to 30 seconds. Any
    ''' exception counts as connected and returns True.
    ''' </summary>
    Public Shared Function IsInternet() As Boolean
        Try

            Dim servers As New Generic.List(Of String)
            servers.AddRange({"http://google.com", "http://yandex.ru", "http://amazon.com"})

            For Each srv As String In servers
                If My.Computer.Network.Ping(New Uri(srv), 10000) Then
                    Debug.WriteLine("Есть пинг до " & srv)
                    Return True
                Else
                    PublicSub.Nlogger.Error("Нет пинга до " & srv)
                End If
            Next

            Return False

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка определения статуса подключения к интернету")
            Return True
        End Try
    End Function


    ''' <summary>
    ''' Добавляет в таблицу строку, уже заполненную значениями, и возвращает ее индекс. Обработчики
    ''' RowsAdded читают значения новой строки, а под Mono Rows.Add(values) вызывает RowsAdded раньше,
    ''' чем записывает значения.
    ''' </summary>
    Public Shared Function addFilledRow(dg As System.Windows.Forms.DataGridView, ParamArray values() As Object) As Integer
        ' Cloning RowTemplate keeps the grid's row style, and CreateCells fills the cells from
        ' values in column order before the row is added.
        Dim row As System.Windows.Forms.DataGridViewRow = CType(dg.RowTemplate.Clone, System.Windows.Forms.DataGridViewRow)
        row.CreateCells(dg, values)
        Return dg.Rows.Add(row)
    End Function

    ''' <summary>
    ''' Moves the single selected row one step up or down and scrolls to it, wrapping from the first
    ''' row to the last and back: with 5 rows, going down from index 4 selects 0 and going up from 0
    ''' selects 4. If the new row is hidden, the method calls itself again to keep moving in the
    ''' same direction. With nothing selected the first row is selected; with several selected
    ''' nothing changes. Errors are logged and reported, not shown.
    ''' </summary>
    Public Shared Sub selectRowInDG(DGView As DataGridView, e As Object, goUp As Boolean)

        Dim selectedIndex As Integer
        Dim newSelectIndex As Integer
        Try

            If TypeOf e Is EventArgs Then
            ElseIf TypeOf e Is KeyEventArgs Then
                If Not IsNothing(e) Then CType(e, KeyEventArgs).Handled = True
            End If

            If DGView.SelectedRows.Count = 1 Then
                selectedIndex = DGView.SelectedRows(0).Index

                Debug.WriteLine("old:" & selectedIndex & "  new: " & newSelectIndex)

                ' And binds tighter than Or, so this reads (not first and going up) or (not last
                ' and going down).
                If selectedIndex > 0 And goUp Or selectedIndex < DGView.RowCount - 1 And Not goUp Then
                    newSelectIndex = selectedIndex + If(goUp, -1, 1)
                Else
                    If goUp Then
                        newSelectIndex = DGView.Rows.Count - 1
                    Else
                        newSelectIndex = 0
                    End If
                End If

                Debug.WriteLine("old:" & selectedIndex & "  new: " & newSelectIndex)

                ' Clearing first leaves exactly one selected row, which the SelectedRows.Count = 1
                ' check needs on the next call.
                DGView.ClearSelection()
                DGView.Rows(newSelectIndex).Selected = True
                ' Only visible rows are scrolled to; a hidden one is skipped by recursing from it
                ' with the same direction.
                If DGView.Rows(newSelectIndex).Visible Then
                    DGView.FirstDisplayedScrollingRowIndex = newSelectIndex
                Else
                    Debug.WriteLine("skip: unvisible")
                    selectRowInDG(DGView, e, goUp)
                End If

            ElseIf DGView.SelectedRows.Count = 0 And DGView.Rows.Count > 0 Then
                DGView.Rows(0).Selected = True
            End If

        Catch ex As Exception
            Dim msg As String = "Ошибка выбора строки в grid view"
            PublicSub.Nlogger.Error(ex, msg)
            ZidiumHelper.sendError(ex, msg)
        End Try

    End Sub

    ''' <summary>
    ''' Wraps the arguments in a notification and queues it through notification.show, so help
    ''' notifications follow the help setting.
    ''' </summary>
    Public Shared Sub showNotification(title As String, text As String, Optional ByVal delay As Integer = 10, Optional ByVal isHelp As Boolean = False)

        Dim n As notification = New notification With {.title = title, .text = text, .delay = delay, .isHelp = isHelp}
        n.show()

    End Sub

    ''' <summary>
    ''' Shows a message through the single shared Main.tt tooltip, first removing any earlier tip so
    ''' only one is visible. Tips flagged manual are skipped when the help setting is off, and
    ''' warning or error icons also beep. Display time is 2000 ms for messages up to 30 characters,
    ''' otherwise 2000 + (message + title length − 30) × 30 ms, capped at 15000: a 60-character
    ''' message with a 20-character title shows for 2000 + 50 × 30 = 3500 ms. Exceptions only reach
    ''' debug output.
    ''' </summary>
    Public Shared Sub showTip(title As String, msg As String, cntrl As System.Windows.Forms.Control,
                          Optional ico As ToolTipIcon = ToolTipIcon.Info,
                          Optional manual As Boolean = False,
                          Optional position As TipPosition = TipPosition.bottom)
        Try

            Dim showHelp As Boolean = CyvaZa.design.showHelp

            If manual And Not showHelp Then Return
            With Main.tt
                .RemoveAll()
                .ToolTipTitle = title
                .UseAnimation = True
                .IsBalloon = False
                .OwnerDraw = False

                .ToolTipIcon = ico

                ' Grid cell tooltips are turned off while the tip is shown and back on afterwards,
                ' so a cell tooltip does not replace it.
                If TypeOf cntrl Is DataGridView Then CType(cntrl, DataGridView).ShowCellToolTips = False

                If ico = ToolTipIcon.Warning Or ico = ToolTipIcon.Error Then Beep()

                Dim delay As Integer = 2000
                If msg.Length > 30 Then
                    delay = 2000 + ((msg.Length + title.Length - 30) * 30)
                    Debug.WriteLine("delay = " & delay)
                End If

                If delay > 15000 Then delay = 15000

                Debug.WriteLine("msg: " & msg)

                Dim shift As Point = New Point(0, 0)
                Select Case position
                    Case TipPosition.center
                    Case TipPosition.top
                    Case TipPosition.bottom
                        shift = New Point(20, cntrl.Height)
                    Case TipPosition.right
                        shift = New Point(cntrl.Width, 0)
                    Case TipPosition.nearCursor
                        ' The cursor's screen position minus the control's and form's locations
                        ' gives an offset relative to the control, placing the tip near the mouse.
                        shift = New Point(System.Windows.Forms.Cursor.Position.X - cntrl.Location.X - cntrl.FindForm.Location.X, System.Windows.Forms.Cursor.Position.Y - cntrl.Location.Y - cntrl.FindForm.Location.Y)
                        Debug.WriteLine("p:" & shift.ToString)
                End Select

                ' Center uses the Show overload without an offset.
                If position = TipPosition.center Then
                    .Show(msg, cntrl, delay)
                Else
                    .Show(msg, cntrl, shift, delay)
                End If

                If TypeOf cntrl Is DataGridView Then CType(cntrl, DataGridView).ShowCellToolTips = True
            End With
        Catch ex As Exception
            Debug.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds symbolCount random characters, each a digit, an uppercase or a lowercase Latin
    ''' letter. Rounding nd2 × 2 gives 0 below 0.5, 2 above 1.5 and 1 in between, so about half the
    ''' characters are uppercase and a quarter each are digits and lowercase; rounding nd × 9 or nd
    ''' × 25 also makes the first and last symbol of each range half as likely. withDate prepends a
    ''' 'yyyy-MM-dd_HH-mm-ss_' timestamp, which Paths.randomTempPaht uses.
    ''' </summary>
    Public Shared Function randomText(Optional ByVal symbolCount As Integer = 10, Optional ByVal withDate As Boolean = False) As String

        Dim Str As String = String.Empty
        For i As Integer = 1 To symbolCount
            Randomize()
            Dim nd As Single = Rnd()
            Dim nd2 As Single = Rnd()
            Select Case Math.Round(CDbl((nd2 * 2)), 0) + 1
                Case 1
                    Str = Str & Chr(48 + CInt(Math.Round((nd * 9), 0)))
                Case 2
                    Str = Str & Chr(65 + CInt(Math.Round((nd * 25), 0)))
                Case 3
                    Str = Str & Chr(97 + CInt(Math.Round((nd * 25), 0)))
            End Select
        Next

        If withDate Then Str = Now.ToString("yyyy-MM-dd_HH-mm-ss_") & Str

        Return Str

    End Function

    ''' <summary>
    ''' Tries to open the file for writing with no sharing and returns False only when that fails
    ''' because another process holds it or access is denied, e.g. a read-only file. Any other
    ''' failure, including a missing file, still returns True, so the result means the file is not
    ''' known to be busy. The stream is closed right after opening.
    ''' </summary>
    Public Shared Function isFileFree(filePath As String) As Boolean
        Try
            Dim file As FileInfo = New FileInfo(filePath)
            Dim stream As FileStream = Nothing

            Try
                stream = file.Open(FileMode.Open, FileAccess.Write, FileShare.None)
                Debug.WriteLine("can wtrite: " & stream.CanWrite)
                stream.Close()

            Catch ex As Exception
                'The file is unavailable because it is:
                'still being written to
                'or being processed by another thread
                'or does not exist (has already been processed)

                If TypeOf ex Is IOException AndAlso IsFileLocked(ex) Then
                    'the file is unavailable
                    Return False
                ElseIf TypeOf ex Is UnauthorizedAccessException Then
                    'read only files
                    Return False
                End If

            End Try

            Return True

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка проверки свободен ли файл")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Takes the low 16 bits of the exception's HRESULT, which hold the Win32 error code; 32 and 33
    ''' are the sharing and lock violation codes.
    ''' </summary>
    Private Shared Function IsFileLocked(exception As Exception) As Boolean
        Try

            Dim errorCode As Integer = Marshal.GetHRForException(exception) And 65535
            Return errorCode = 32 OrElse errorCode = 33 'код ошибки, что файл занят другим процессом

        Catch ex As Exception

            Return False

        End Try
    End Function

    ''' <summary>
    ''' Prefix put before the installation id in gotoSite links for two partners; every other
    ''' partner, and none, gets an empty string.
    ''' </summary>
    Public Shared Function idPrefix() As String
        Dim p As New ParnterInfo
        Select Case p.partner
            Case ParnterInfo.Partners.qualerioGroup
                Return "UA1-"
            Case ParnterInfo.Partners.companyMivinix
                Return "AZ1-"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Opens a site page in the default browser through Process.Start. The demo version only shows
    ''' a message and returns True. For some partners, unless onlyGBSmarketRu is set, the host is
    ''' swapped for the partner's site and page is dropped. With tags the link gets query parameters
    ''' naming the app, its version, the calling form, the licence end date and the prefixed
    ''' installation id. If the browser cannot be started, the user is shown the plain address and
    ''' False is returned.
    ''' </summary>
    Public Shared Function gotoSite(page As String, fromWhere As String, Optional tags As Boolean = True, Optional ByVal onlyGBSmarketRu As Boolean = False) As Boolean

        If Main.demonstrationVersion Then
            MessageBox.Show("Это демонстрационная версия программы.", "ПРОГРАММА", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return True
        End If

        Dim hostUrl As String = "https://shop-app.example/"

        Dim p As New ParnterInfo
        If Not onlyGBSmarketRu Then
            Select Case p.partner
                Case ParnterInfo.Partners.qualerioGroup
                    hostUrl = "http://shop-app-ua.example"
                    page = ""
                Case ParnterInfo.Partners.companyMivinix
                    hostUrl = "http://partner-one.example"
                    page = ""
            End Select
        End If

        Dim targetLink As String = hostUrl & page & If(tags, "/?from=tellavelApp&tellavelVersion=" & tellavelVersion() & "&tellavelForm=" & fromWhere & "&tellavelLicenceEnd=" _
                                                       & KEY.key_DateEnd("key.tellavel") & "&tellavelId=" & idPrefix() & KEY.getTellavelID("key.tellavel"), "")
        Try
            Process.Start(targetLink)
            Return True
        Catch ex As Exception
            MessageBox.Show("Не удалось перейти на сайт. Откройте браузер и вручную введите адрес к сайту: " & hostUrl & page, "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends the archive named after the installation id under AppDataPath\tellavel.online to the
    ''' online service as a multipart form with the API key, the point name, a fixed form field and
    ''' the file size. Returns False when the archive is missing, no response arrives or an
    ''' exception occurs. The response body is only logged; any response counts as success.
    ''' </summary>
    Public Shared Function uploadToTellavelOnline() As Boolean

        Try

            PublicSub.Nlogger.Debug("Начинаю выгрузку в TELLAVEL.Online")

            Dim path2Archive As String = Paths.AppDataPath & "\tellavel.online\" & KEY.getTellavelID("key.tellavel") & ".7z"
            If Not File.Exists(path2Archive) Then
                PublicSub.Nlogger.Debug("Архив для выгрузки в TELLAVEL.Online не найден")
                Return False
            End If

            Dim par As New Generic.Dictionary(Of String, Object)

            par.Add("upload_api", CyvaZa.remoteControl.tellavelOnlineApi)
            ' Base64 of the UTF-8 bytes keeps non-Latin point names intact inside the form field.
            par.Add("upload_name", Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(CyvaZa.company.pointName)))
            par.Add("hxSSxE4TpOzz", "<UPLOAD_SECRET>")
            par.Add("upload_size", New FileInfo(path2Archive).Length)

            If path2Archive.Length > 0 Then
                If File.Exists(path2Archive) Then
                    Dim fileNewName As String = KEY.getTellavelID("key.tellavel") & ".7z"
                    Dim bytStream As Byte() = File.ReadAllBytes(path2Archive)
                    par.Add("upload_file", New httpPOST.FormUpload.FileParameter(bytStream, fileNewName))
                End If
            End If

            Dim resp As Net.HttpWebResponse = httpPOST.FormUpload.MultipartFormDataPost("https://files.shop-online.example/handler.php", "Someone", par, httpPOST.services.tellavel_online)
            If IsNothing(resp) Then
                PublicSub.Nlogger.Error("Получено пустое значение при отправке данных")
                Return False
            End If

            Dim reader As New StreamReader(resp.GetResponseStream)
            Dim respText As String = reader.ReadToEnd
            resp.Close()

            PublicSub.Nlogger.Debug("Ответ tellavelOnline: " & respText)

            Return True

        Catch ex As Exception
            frm_errorMsg.error("Ошибка выгрузки данных в TELLAVEL.Online", ex, False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Gate for actions limited by deployment: a network client is refused when can_inClient is
    ''' False, and home mode when can_inHome is False, each with its own message. The client check
    ''' comes first, so at most one message is shown.
    ''' </summary>
    Public Shared Function canDoIt(can_inHome As Boolean, can_inClient As Boolean) As Boolean

        If CyvaZa.netWork.state = CyvaZa.netWorkState.client And Not can_inClient Then
            MessageBox.Show("Данное действие доступно только на сервере", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf CyvaZa.main.workMode = CyvaZa.workModes.home And Not can_inHome Then
            MessageBox.Show("Данное действие недоступно в режиме Дом\Офис", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Returns the average purchase price per unit for goodCount units by FIFO over waybill
    ''' receipts, or -1 on error. A set has no receipts of its own: each component is priced
    ''' recursively for itemCount × goodCount units and the set price is the sum of component price
    ''' × itemCount. For other goods, zero or negative stock or no receipts give 0. The result
    ''' divides by goodCount even when receipts cover fewer units, and goodCount 0 gives 0.
    ''' </summary>
    Public Shared Function getTrueGoodInPrice(goodId As Integer, goodCount As Decimal, Optional modId As Integer = -1) As Decimal
        Try

            Dim debugPrint As Boolean = False

            ' all_goods supplies stock and set status in one row; Rows(0) throws for an unknown id
            ' and ends in the -1 path.
            Dim t As DataTable = SQLSelect("SELECT stock, goods_type, set_status FROM all_goods WHERE id=" & goodId).Tables(0)

            Dim goodStock As Decimal = t.Rows(0)("stock")
            Dim set_status As Integer = t.Rows(0)("set_status")

            If set_status = tellavel.db.goodsAndCategories.goodsSetStatuses.Set Then
                'это набор\сборка. Нужно проходить по всем товарам в сборе

                Dim set_items As DataTable = SQLSelect("SELECT good_id, count FROM good_sets WHERE parent_id=" & goodId & " and is_deleted=0").Tables(0)

                Dim summ As Decimal = 0
                For Each dr As DataRow In set_items.Rows
                    Dim itemId As Integer = dr("good_id")
                    Dim itemCount As Decimal = dr("count")

                    'если у набора остаток 10 шт. то открывается 10 наборов, по 2 товара. Итого открыть надо 20 товаров.
                    Dim itemsCount As Decimal = itemCount * goodCount
                    Dim inPriceForItem As Decimal = getTrueGoodInPrice(itemId, itemsCount, -1)
                    summ = summ + (inPriceForItem * itemCount)
                Next

                Return summ

            Else

                If goodStock <= 0 Then
                    Return 0
                End If

                'Шаг1 - уменьшаем остатки по поступлениям
                Dim waybill_items As DataTable = SQLSelect("SELECT wbi.in_price, wbi.income FROM waybills as wb, waybill_items as wbi WHERE wb.id=wbi.waybill_id and wbi.is_deleted=0 and wb.is_deleted=0 and wbi.good_id=" & goodId & " order by wb.date_time DESC").Tables(0)
                If waybill_items.Rows.Count = 0 Then
                    Return 0
                End If

                ' Select copies the rows into an array in the query's newest-first order; changing
                ' income below edits only the in-memory table, not the database.
                Dim arr As DataRow() = waybill_items.Select

                ' Step 1 assigns the current stock to the newest receipts, treating older units as
                ' already used. Walking newest to oldest, a receipt smaller than the remaining
                ' stock keeps its income, the receipt that covers the rest is cut down to it, and
                ' every older one drops to 0. Example: receipts 5 @ 12 (newest) and 10 @ 10 with
                ' stock 8: the first keeps 5, leaving 3, and the second becomes 3.
                For Each dr As DataRow In arr
                    Dim waybillItemCount As Decimal = dr("income")
                    If debugPrint Then Debug.WriteLine("count in wb:" & waybillItemCount)

                    If waybillItemCount >= goodStock Then
                        dr("income") = goodStock
                        If debugPrint Then Debug.WriteLine("Отнял " & goodStock & " от " & waybillItemCount)
                        goodStock = 0
                    Else
                        goodStock -= waybillItemCount
                        If debugPrint Then Debug.WriteLine("Установил кол-во в поступлении в 0")
                    End If

                    If debugPrint Then Debug.WriteLine("текущ остаток: " & goodStock)
                Next

                'шаг2
                Dim goodCountCalc As Decimal = goodCount
                Dim spentSumm As Decimal = 0

                Dim waybillitemCountCounted As Integer = arr.Length

                If debugPrint Then Debug.WriteLine("Поступлений товара: " & waybillitemCountCounted)
                If debugPrint Then Debug.WriteLine("Текущее действие:  кол-во: " & goodCountCalc)

                ' Step 2 consumes goodCount units starting from the oldest remaining receipt,
                ' reading the array from its end. Continuing the example with goodCount 4: 3 @ 10
                ' = 30, then 1 @ 12 = 12, spentSumm 42, average 42 / 4 = 10.5. Once goodCountCalc
                ' is 0 the remaining rows add nothing, and the counter ends the outer loop after
                ' one pass.
                Do While goodCountCalc > 0 And waybillitemCountCounted > 0
                    For ii = arr.Length - 1 To 0 Step -1
                        Dim itemRow1 As DataRow = arr(ii)

                        Dim itemIncome As Decimal = itemRow1("income")
                        Dim inPrice As Decimal = itemRow1("in_price")

                        If debugPrint Then Debug.WriteLine("Поступило: " & itemIncome & " по цене: " & inPrice)

                        If itemIncome >= goodCountCalc Then
                            itemRow1("income") = itemIncome - goodCountCalc
                            spentSumm += goodCountCalc * inPrice
                            If debugPrint Then Debug.WriteLine("Считаем  " & goodCountCalc & " по закупке: " & inPrice)
                            goodCountCalc = 0
                        Else
                            itemRow1("income") = 0
                            If debugPrint Then Debug.WriteLine("Считаем  " & itemIncome & " по закупке: " & inPrice)
                            goodCountCalc -= itemIncome
                            spentSumm += itemIncome * inPrice
                        End If

                        waybillitemCountCounted -= 1
                    Next
                Loop

                If debugPrint Then Debug.WriteLine("Потрачено на это действие: " & spentSumm & ", товаров в действии: " & goodCount)

                ' Guards against dividing by zero when goodCount is 0.
                Return If(goodCount = 0, 0, spentSumm / goodCount)

            End If

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка расчета закупочной цены по FIFO")
            ZidiumHelper.sendError(ex, "Ошибка расчета закупочной цены по FIFO")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Uses reflection to set the internal useUnsafeHeaderParsing flag on the System.Net settings
    ''' section singleton, so HttpWebRequest in this process accepts responses whose headers fail
    ''' strict parsing. Returns True only when every reflected member was found and the flag set;
    ''' otherwise False, without throwing, when a member is missing or reflection fails.
    ''' </summary>
    Public Shared Function SetAllowUnsafeHeaderParsing() As Boolean
        Try

            Dim aNetAssembly As Reflection.Assembly = Reflection.Assembly.GetAssembly(GetType(System.Net.Configuration.SettingsSection))
            If aNetAssembly IsNot Nothing Then
                Dim aSettingsType As Type = aNetAssembly.GetType("System.Net.Configuration.SettingsSectionInternal")
                If aSettingsType IsNot Nothing Then
                    Dim anInstance As Object = aSettingsType.InvokeMember("Section", Reflection.BindingFlags.Static Or Reflection.BindingFlags.GetProperty Or Reflection.BindingFlags.NonPublic, Nothing, Nothing, New Object() {})
                    If anInstance IsNot Nothing Then
                        Dim aUseUnsafeHeaderParsing As Reflection.FieldInfo = aSettingsType.GetField("useUnsafeHeaderParsing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        If aUseUnsafeHeaderParsing IsNot Nothing Then
                            aUseUnsafeHeaderParsing.SetValue(anInstance, True)
                            Return True
                        End If
                    End If
                End If
            End If

            Return False

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка установки конфигурации")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Support contact details shown to the user, chosen by the partner id from settings; the
    ''' ReadOnly fields hold the defaults and can still be assigned in New, which is how a partner
    ''' replaces them.
    ''' </summary>
    Public Class ParnterInfo
        Public Enum Partners
            none
            companyMivinix
            ipDravitix
            qualerioGroup
            ixvaDor
        End Enum

        ''' <summary>
        ''' Field initializers run before the constructor body, so New can already switch on this
        ''' value.
        ''' </summary>
        Private partnerid As String = CyvaZa.main.partnerId

        Public ReadOnly companyName As String = "Официальная тех. поддержка"
        Public ReadOnly email As String = "support@shop-app.example"
        Public ReadOnly site As String = "http://shop-app.example"
        Public partner As Partners = Partners.none

        Public Sub New()

            ' The partner id is compared case-insensitively. Unknown ids keep the default support
            ' contacts, and ipDravitix keeps the default site.
            Select Case partnerid.ToUpper

                Case "KUC27PHR"

                    partner = Partners.companyMivinix
                    companyName = "Компания 'Партнер-1'"
                    email = "sales@partner-one.example"
                    site = "http://partner-one.example"

                Case "B9JCINKO"

                    partner = Partners.ipDravitix
                    companyName = "ИП Партнер-2"
                    email = "contact@partner-two.example"

                Case "QUU2SPF9"

                    partner = Partners.qualerioGroup
                    companyName = "ООО 'Партнер-3'"
                    email = "info@partner-three.example"
                    site = "http://shop-app-ua.example"

            End Select
        End Sub
    End Class
    ''' <summary>
    ''' Copies every table listed in sqlite_master into one DataSet named gbsmarket, each DataTable
    ''' named after its table. Table names are wrapped in double quotes with inner quotes doubled so
    ''' unusual names still form valid identifiers. The pass column of users is overwritten with
    ''' 'xxxx' in the copy only. A table whose query fails is logged and left out instead of
    ''' stopping the export.
    ''' </summary>
    Public Shared Function getDbDataSet() As DataSet

        Dim t As DataTable = SQLSelect("SELECT name FROM sqlite_master WHERE type='table';").Tables(0)

        Dim ds As New DataSet
        For Each dr As DataRow In t.Rows
            Dim tName As String = dr(0).ToString
            Dim sqltext As String = "SELECT * FROM """ & tName.Replace("""", """""") & """;"
            Try
                Dim dst As DataSet = SQLSelect(sqltext)
                Dim dt As DataTable = dst.Tables(0)
                dt.TableName = tName

                If dt.TableName.ToLower = "users" Then
                    'на всякий случай удаляем пароли пользователей
                    For Each dRow As DataRow In dt.Rows
                        dRow("pass") = "xxxx"
                    Next
                End If

                ' A DataTable can belong to only one DataSet, so it is detached from the query's
                ' set before being added; GC.Collect then frees the per-query set right away to
                ' keep memory down on large databases.
                dst.Tables.Remove(dt)
                ds.Tables.Add(dt)
                GC.Collect()
            Catch ex As Exception
                PublicSub.Nlogger.Error(ex, "Ошибка запроса данных из таблицы " & tName)
            End Try
        Next

        With ds
            .DataSetName = "gbsmarket"
        End With
        Return ds

    End Function

    ''' <summary>
    ''' Returns the DescriptionAttribute text of the enum member, or an empty string when it has
    ''' none. The member is looked up by the name ToString returns, so a value with no single named
    ''' field, such as a flags combination, leaves fi as Nothing; the resulting exception is shown
    ''' to the user and String.Empty returned.
    ''' </summary>
    Public Shared Function GetEnumDescription(ByVal EnumConstant As [Enum]) As String
        Try
            Dim fi As System.Reflection.FieldInfo = EnumConstant.GetType().GetField(EnumConstant.ToString())
            Dim attr() As ComponentModel.DescriptionAttribute = DirectCast(fi.GetCustomAttributes(GetType(ComponentModel.DescriptionAttribute), False),  _
                ComponentModel.DescriptionAttribute())
            If attr.Length > 0 Then
                Return attr(0).Description
            Else
                Return ""
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка получения описания перечисления", ex, False)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Static helpers for building XML elements, writing and reading decimals with a
    ''' culture-independent mark, and XmlSerializer round trips.
    ''' </summary>
    Public Structure xmlHelper

        ''' <summary>
        ''' Appends a child element holding childValue as text; InnerText escapes markup characters.
        ''' </summary>
        Public Shared Sub createChild(xmlDoc As System.Xml.XmlDocument, parent As Xml.XmlElement, childName As String, childValue As String)
            Dim xmlChild As Xml.XmlElement = xmlDoc.CreateElement(childName)
            xmlChild.InnerText = childValue
            parent.AppendChild(xmlChild)
        End Sub

        ''' <summary>
        ''' Formats with at least one and at most five decimals and forces a dot: 12 → '12.0',
        ''' 1.234567 → '1.23457'.
        ''' </summary>
        Public Shared Function decToXml(value As Decimal) As String
            Return Replace(value.ToString("#0.0####"), ",", ".")
        End Function

        ''' <summary>
        ''' Accepts either ',' or '.' as the decimal mark by normalising to '.' and then to the
        ''' current culture's separator before the implicit String to Decimal conversion. Text with
        ''' both marks, such as '1,234.5', becomes '1.234.5', fails to convert and returns 0 after
        ''' logging and an error message.
        ''' </summary>
        Public Shared Function xmlToDec(value As String) As Decimal

            Try
                value = Replace(value, ",", ".")
                Return Replace(value, ".", CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)

            Catch ex As Exception
                PublicSub.Nlogger.Error(ex, "Ошибка преобразования строки " & value & " в число")
                frm_errorMsg.error("Ошибка преобразования xml-значения в decimal", ex, False)
                Return 0
            End Try

        End Function

        ''' <summary>
        ''' Deserializes XML text into T; errors are not caught and reach the caller.
        ''' </summary>
        Public Shared Function Deserialize(Of T)(ByVal xml As String) As T

            Dim ser As New XmlSerializer(GetType(T))
            Return ser.Deserialize(New IO.StringReader(xml))

        End Function

        ''' <summary>
        ''' Writes obj as XML to the file, replacing any existing content, and returns True when
        ''' done; errors are not caught.
        ''' </summary>
        Public Shared Function serialize(obj As Object, xmlFilePath As String) As Boolean

            Dim serializer As New Xml.Serialization.XmlSerializer(obj.GetType)

            Dim fileWriter As System.IO.StreamWriter
            fileWriter = New System.IO.StreamWriter(xmlFilePath)

            serializer.Serialize(fileWriter, obj)
            fileWriter.Close()

            Return True

        End Function

    End Structure

    ''' <summary>
    ''' DBNull from database rows and Nothing both become an empty string, so field values can be
    ''' concatenated directly.
    ''' </summary>
    Public Structure ToType
        Public Shared Function str(ByVal value As Object) As String
            If IsDBNull(value) Then Return String.Empty
            If IsNothing(value) Then Return String.Empty
            Return value.ToString
        End Function

    End Structure
    Public Structure fileSystem

        ''' <summary>
        ''' Moves a folder tree by copying file by file and then deleting the source. Files are
        ''' grouped by folder and each folder path is mapped by swapping the source prefix for the
        ''' target: source C:\a and target D:\b turn C:\a\x\f.txt into D:\b\x\f.txt. An existing
        ''' target file is replaced only with overWrite; otherwise it is kept. Folders that hold no
        ''' files are not recreated.
        ''' </summary>
        Public Shared Function MoveDirectory(source As String, target As String, overWrite As Boolean) As Boolean

            Try
                ' The full path (separators as the enumerated paths have them) without trailing slashes
                ' and spaces, so the prefix in Replace matches the enumerated folders.
                Dim sourcePath As String = IO.Path.GetFullPath(source).TrimEnd("\"c, "/"c, " "c)
                ' Trailing backslashes and spaces are trimmed so the swapped prefix joins the
                ' remaining relative part with a single separator.
                Dim destinationPath As String = target.TrimEnd("\"c, " "c)

                Dim files = System.IO.Directory.EnumerateFiles(sourcePath, "*", System.IO.SearchOption.AllDirectories). _
                        GroupBy(Function(s) System.IO.Path.GetDirectoryName(s))

                For Each folder In files
                    Dim targetFolder = folder.Key.Replace(sourcePath, destinationPath)
                    If Not System.IO.Directory.Exists(targetFolder) Then System.IO.Directory.CreateDirectory(targetFolder)

                    For Each file As String In folder
                        If System.IO.File.Exists(file) Then
                            Dim targetPath As String = IO.Path.Combine(targetFolder, IO.Path.GetFileName(file))
                            If System.IO.File.Exists(targetPath) Then
                                If overWrite Then
                                    System.IO.File.Delete(targetPath)
                                    System.IO.File.Copy(file, targetPath)
                                End If
                            Else
                                System.IO.File.Copy(file, targetPath)
                            End If
                        Else
                            PublicSub.Nlogger.Error("Файл, которых необходимо скопировать, не найден. Путь:" & file)
                        End If
                    Next
                Next

                ' Deletion uses the original source argument and removes the whole tree, including
                ' files that were not copied because the target already had them.
                IO.Directory.Delete(source, True)

                Return True

            Catch ex As Exception
                frm_errorMsg.error("Ошибка при перемещения папки", ex, False)
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Copies or moves one file after checks in this order: the source exists, a target being
        ''' overwritten is not busy, the target folder exists or can be created, and the source is
        ''' not busy. Each failed check is logged and returns False. Without overWrite an existing
        ''' target makes the final copy or move throw, which is shown to the user and returns False.
        ''' </summary>
        Public Shared Function copyOrMoveFile(sourcePath As String, destinationPath As String, overWrite As Boolean, Optional deleteSource As Boolean = False) As Boolean

            Try

                PublicSub.Nlogger.Debug(String.Format((If(deleteSource, "Перемещение", "Копирование")) & " файла из {0} в {1}, overWrite: {2}", sourcePath, destinationPath, overWrite))

                'check source file
                If Not File.Exists(sourcePath) Then
                    PublicSub.Nlogger.Error("Файл-источник не существует")
                    Return False
                End If

                'check destination file
                If overWrite Then
                    If File.Exists(destinationPath) AndAlso Not isFileFree(destinationPath) Then
                        'если перезаписываем существующий файл - проверяем чтобы он был свободен
                        PublicSub.Nlogger.Error("Файл назначения, возможно, занят другим процессом")
                        Return False
                    End If
                End If


                'check destination folder
                If Not exitsOrCreateDirectory(New FileInfo(destinationPath).Directory.FullName) Then
                    Return False
                End If

                If Not isFileFree(sourcePath) Then
                    PublicSub.Nlogger.Error("Файл-источник, вероятно, занят другим процессом")
                    Return False
                End If

                If deleteSource Then
                    ' Both calls pass overWrite, so an existing target is replaced only when it is
                    ' True.
                    My.Computer.FileSystem.MoveFile(sourcePath, destinationPath, overWrite)
                Else
                    My.Computer.FileSystem.CopyFile(sourcePath, destinationPath, overWrite)
                End If

                Return True

            Catch ex As Exception
                frm_errorMsg.error("Ошибка копирования или перемещения файла", ex, False)
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Returns True when the folder exists or was created. Every failure is logged and returns
        ''' False, but the user dialog is suppressed for expected cases: DirectoryNotFoundException,
        ''' and IOExceptions whose message contains one of the listed network texts, matched
        ''' case-insensitively.
        ''' </summary>
        Public Shared Function exitsOrCreateDirectory(path As String) As Boolean

            Try
                If Not Directory.Exists(path) Then
                    Directory.CreateDirectory(path)
                End If

                Return True

            Catch ex As Exception
                PublicSub.Nlogger.Error(ex, "Ошибка создания или проверки директории по пути: " & path)

                'Если ошибка незвестна - лучше отправить в zidium
                Dim checkZidiumError As Boolean = True

                If TypeOf ex Is DirectoryNotFoundException Then 'это значит, что нет доступа, при копировании в сетевую папку
                    checkZidiumError = False 'Ошибка - ожидаемая.
                ElseIf TypeOf ex Is IO.IOException Then

                    Dim errList As String() = {"не найден сетевой путь", "указанное сетевое имя более недоступно", "сетевая папка недоступна", "вход в систему не произведен", "device is not ready"}

                    For Each e As String In errList
                        If ex.Message.ToLower.Contains(e.ToLower) Then
                            'если ошибка одна из ожидаемых - отменяем отправку в Zidium
                            checkZidiumError = False
                        End If
                    Next

                Else

                End If

                If checkZidiumError Then frm_errorMsg.error("Ошибка проверки или создания директории", ex, False)
                Return False
            End Try

        End Function

    End Structure

    ''' <summary>
    ''' Well-known locations used by the helpers in this class.
    ''' </summary>
    Public Structure Paths

        ''' <summary>
        ''' Folder that holds the entry assembly, used to find the executable and 7za.exe.
        ''' </summary>
        Public Shared ReadOnly Property AppPath As String
            Get
                Return My.Computer.FileSystem.GetParentPath(System.Reflection.Assembly.GetEntryAssembly().Location)
            End Get
        End Property

        ''' <summary>
        ''' Builds a path in the user temp folder from a fixed prefix, a timestamp and 10 random
        ''' characters; only the string is built, no folder is created.
        ''' </summary>
        Public Shared Function randomTempPaht() As String
            Return My.Computer.FileSystem.SpecialDirectories.Temp & "\TELLAVEL.Market_" & randomText(10, True)
        End Function

        ''' <summary>
        ''' Lazily defaults to the all-users application data folder when unset or empty; setting it
        ''' moves every path derived from it, such as the temp copies of getSheetsFromDocument and
        ''' the upload archive.
        ''' </summary>
        Public Shared Property AppDataPath As String
            Get

                If IsNothing(currDataPath) Then
                    currDataPath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
                Else
                    If currDataPath.Length = 0 Then currDataPath = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
                End If

                Return currDataPath
            End Get
            Set(value As String)
                currDataPath = value
            End Set
        End Property

        ''' <summary>
        ''' Path to 7za.exe next to the executable, wrapped in double quotes so a path with spaces
        ''' stays one argument on a command line.
        ''' </summary>
        Public Shared ReadOnly Property z7 As String
            Get
                Return """" & AppPath & "\7za.exe" & """"
            End Get
        End Property
    End Structure
    End Class
End Namespace
