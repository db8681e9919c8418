' Exports data to files: a DataSet to XML or indented JSON, and the contents of a DataGridView to
' an .xlsx workbook built with NPOI or to a CSV file. dataGridViewToFile is the interactive entry
' point. It asks for a path and shows the wait splash screen on a background thread. It then
' dispatches by the chosen dialog filter to dataGridViewToExcel or DataGridToCsv. Both writers
' show their own errors through frm_errorMsg and return False, so the caller only picks the final
' message. CSV quoting goes through csvField, driven by settings read from CyvaZa.exportImport.
Imports RenviZo
Imports Newtonsoft.Json

Namespace RenviZo
Public Class exportData
    Public Enum dataSetExportFormats
        xml
        json
    End Enum

    ''' <summary>
    ''' Returns True when the data file, and the optional schema file, were written. After showing
    ''' an error it returns False. The two optional arguments only affect XML output.
    ''' </summary>
    Public Shared Function expotrDataSet(dataSet As DataSet, format As dataSetExportFormats, filePath As String, Optional xmlShemaPath As String = "", Optional includeXsdToXml As Boolean = False) As Boolean

        Try
            GC.Collect()
            Select Case format
                Case dataSetExportFormats.xml
                    If includeXsdToXml Then
                        ' WriteSchema embeds the XSD inline so the table structure travels with
                        ' the data; without it only the data is written.
                        dataSet.WriteXml(filePath, XmlWriteMode.WriteSchema)
                    Else
                        dataSet.WriteXml(filePath)
                    End If

                    ' An empty schema path means no separate .xsd. A non-empty one writes the
                    ' schema to its own file, whatever includeXsdToXml is.
                    If xmlShemaPath.Length > 0 Then
                        dataSet.WriteXmlSchema(xmlShemaPath)
                    End If

                Case dataSetExportFormats.json
                    ' CreateText overwrites an existing file. The Using block closes the writer
                    ' even when serialization throws, before the Catch reports the error.
                    Using file As IO.TextWriter = IO.File.CreateText(filePath)
                        Dim serializer As New JsonSerializer()
                        serializer.Formatting = Formatting.Indented
                        serializer.Serialize(file, dataSet)
                    End Using
            End Select

            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка экспорта данных", ex, True)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' сохраняет дата грид в файл: в зависимости от выбора пользователя - в Excel или CSV
    ''' </summary>
    ''' <param name="dg"></param>
    Public Shared Sub dataGridViewToFile(dg As DataGridView)
        Try
            ' Checking RowCount first avoids opening the save dialog for an empty grid.
            If dg.RowCount = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.вСпискеНетЗаписейДляСохраненияВфайл),
                                "TELLAVEL.Market - Сохранить в файл",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The filter order matters: FilterIndex 1 is Excel and 2 is CSV in the Select below.
            Dim d = New SaveFileDialog With {.AddExtension = True, .Filter = "Книга Excel | *.xlsx|Файл CSV | *.csv", .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop}
            d.ShowDialog()
            Dim filePath = d.FileName
            ' The dialog result is not checked; a cancelled dialog leaves FileName empty, which
            ' ends the export here.
            If filePath.Length = 0 Then Exit Sub
            ' The splash screen runs on its own background thread so it keeps painting while this
            ' thread exports. IsBackground lets the process exit even if that thread is still
            ' alive.
            Dim tWait As New Threading.Thread(AddressOf wait.ShowSplashScreen)
            tWait.IsBackground = True
            tWait.Start()



            wait.UdpateStatusText("Сохранение данных в файл...")
            Dim exportComplete As Boolean = False
            Select Case d.FilterIndex
                Case 1
                    'excel
                    exportComplete = dataGridViewToExcel(dg, filePath)
                Case 2
                    exportComplete = DataGridToCsv(dg, filePath)
            End Select
            ' Both writers catch their own exceptions, so this line closes the splash screen on
            ' the normal path. The Catch below handles only failures outside them.
            wait.CloseSplashScreen()

            If exportComplete Then
                Funcs.showNotification("TELLAVEL.Market - экспорт", "Данные успешно сохранены в файл", 10, False)
            Else
                MessageBox.Show("Данные не были сохранены из-з возникшей ошибки", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            wait.CloseSplashScreen()
            frm_errorMsg.error("Ошибка при сохранении данных в файл", ex, True)
        End Try

    End Sub
    ''' <summary>
    ''' сохраняет дата грид в файл Excel 2010
    ''' </summary>
    ''' <returns></returns>
    ''' 
    Private Shared Function dataGridViewToExcel(dgView As DataGridView, filePath As String) As Boolean
        ' The owning form is disabled while rows are written because DoEvents below pumps pending
        ' messages, which would otherwise let the user edit or close the grid mid-export. Finally
        ' re-enables it on every path.
        Dim owner = dgView.FindForm
        owner.Enabled = False

        Try

            Dim wb = New NPOI.XSSF.UserModel.XSSFWorkbook()
            Dim sh = wb.CreateSheet("Лист 1")

            'заголовки
            Dim headerRow = sh.CreateRow(0)
            Dim currentCellNumber As Integer = 0
            ' Only visible columns get a header, numbered consecutively, so sheet column indices
            ' skip hidden grid columns. Example: a 100-pixel grid column gets width 4000 on the
            ' sheet.
            For Each column As DataGridViewColumn In dgView.Columns

                If column.Visible Then
                    headerRow.CreateCell(currentCellNumber).SetCellValue(column.HeaderText)
                    sh.SetColumnWidth(currentCellNumber, column.Width * 40)
                    currentCellNumber += 1
                End If

            Next

            'значения 
            For Each row As DataGridViewRow In dgView.Rows
                Windows.Forms.Application.DoEvents()
                ' The sheet row is the grid row index plus 1 because sheet row 0 holds the
                ' headers.
                Dim dataRow = sh.CreateRow(row.Index + 1)
                Dim currentCellnumberVal As Integer = 0
                For Each cell As DataGridViewCell In row.Cells
                    ' The counter advances for every visible cell, even when Value is Nothing. An
                    ' empty value leaves a blank sheet cell, and later values stay under their
                    ' headers.
                    If cell.Visible Then
                        If Not IsNothing(cell.Value) Then
                            Dim dataCell = dataRow.CreateCell(currentCellnumberVal)

                            Dim val As Object = cell.FormattedValue
                            ' A formatted value becomes a number only if it is numeric and not
                            ' accepted by barcodes.isCorrectBarcode. It must also have no leading
                            ' zero, start with "0,", or be one character long. So "12", "0,5" and
                            ' "0" become numbers, while "0123" stays text and keeps its leading
                            ' zero.
                            If IsNumeric(val) And Not barcodes.isCorrectBarcode(val.ToString) And
                                (Not val.ToString.StartsWith("0") Or
                                 val.ToString.StartsWith("0,") Or
                                 val.ToString.Length = 1) Then
                                dataCell.SetCellValue(CDbl(cell.FormattedValue))
                                dataCell.SetCellType(NPOI.SS.UserModel.CellType.NUMERIC)
                            Else
                                dataCell.SetCellValue(cell.FormattedValue.ToString)
                                dataCell.SetCellType(NPOI.SS.UserModel.CellType.STRING)
                            End If
                        End If

                        currentCellnumberVal += 1
                    End If
                Next
            Next

            ' This check runs after the workbook is built, so a locked file is reported before
            ' FileStream would throw. The splash screen is closed first so the message box is not
            ' hidden behind it.
            If Not Funcs.isFileFree(filePath) Then
                wait.CloseSplashScreen()
                MessageBox.Show("Данные не сохранены, т.к. нет доступа для записи в файл " & filePath & vbCrLf & vbCrLf &
                                " Возможно, файл открыт в другой программе.", "TELLAVEL.Market - Экспорт в Excel", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If filePath.Length > 0 Then

                ' FileMode.Create truncates any existing file before the workbook is written.
                Using xo As New IO.FileStream(filePath, IO.FileMode.Create, IO.FileAccess.Write)
                    wb.Write(xo)

                End Using
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении в файл Excel", ex, True)
            Return False
        Finally
            owner.Enabled = True
        End Try
    End Function

    ''' <summary>
    ''' сохраняет дата грид в файл CSV
    ''' </summary>
    ''' <param name="filePath"></param>
    ''' <returns></returns>
    Private Shared Function DataGridToCsv(dg As DataGridView, filePath As String) As Boolean
        Try
            ' Both values are user settings: whether every field is quoted, and the separator
            ' string.
            Dim userQuotes As Boolean = CyvaZa.exportImport.userQuotesForCsv
            Dim separatorUser As String = CyvaZa.exportImport.separatorForCsv
            ' Headers include hidden columns too, unlike the Excel export. They are wrapped in
            ' quotes only when userQuotes is on and do not pass through csvField.
            Dim headers = (From header As DataGridViewColumn In dg.Columns.Cast(Of DataGridViewColumn)() Select (If(userQuotes, """", "") & header.HeaderText & If(userQuotes, """", ""))).ToArray
            ' This query is lazy and runs during the For Each inside the Using block, so errors
            ' reading cells surface while the file is open and are caught below. The uncommitted
            ' new row is skipped, and the raw Value text is used rather than the formatted
            ' display.
            Dim rows = From row As DataGridViewRow In dg.Rows.Cast(Of DataGridViewRow)() Where Not row.IsNewRow Select Array.ConvertAll(
                    (From cell As DataGridViewCell In row.Cells.Cast(Of DataGridViewCell)() Select cell).ToArray, (Function(c) If(c.Value IsNot Nothing, csvField(c.Value.ToString(), userQuotes, separatorUser), "")))

            Using sw As IO.StreamWriter = New IO.StreamWriter(filePath)
                sw.WriteLine(String.Join(separatorUser, headers))

                For Each r As String() In rows
                    sw.WriteLine(String.Join(separatorUser, r))
                Next
            End Using
            Return True
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении данных в CSV", ex, True)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Quotes a field when quoting is forced or when the text contains the separator, a double
    ''' quote, CR or LF, and doubles any inner quotes. With separator ";" and no forced quoting, a;b
    ''' becomes "a;b" and 5"x becomes "5""x". Plain text is returned unchanged.
    ''' </summary>
    Private Shared Function csvField(text As String, userQuotes As Boolean, separatorUser As String) As String
        If userQuotes OrElse (separatorUser.Length > 0 AndAlso text.Contains(separatorUser)) OrElse
            text.Contains("""") OrElse text.Contains(vbCr) OrElse text.Contains(vbLf) Then
            Return """" & text.Replace("""", """""") & """"
        End If
        Return text
    End Function
End Class
End Namespace
