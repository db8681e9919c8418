' Imports goods from a spreadsheet into the catalog. The user maps sheet columns to goods fields
' and chooses how empty cells and unknown categories are handled. cmd_open_Click stores the path
' returned by getSheetsFromDocument in tempExcelFilePath and unlocks the sheet and column groups.
' Each column spinner then updates its column label and its skip checkbox. cmd_save_Click
' validates the settings and calls loadDataFromDocument, which reads rows through NPOI and inserts
' one goods record per usable row inside one transaction, finding or creating categories through
' checkGoodGroupInBase and createGoodGroup. The whole mapping, including the three chosen category
' ids, can be saved to and reapplied from named XML templates under templatesPath.
Imports System.IO

Namespace RenviZo
Public Class frm_goodsAddToCatalogFromExcel
    ''' <summary>
    ''' Category id given to every imported row when r_groupSet is chosen. -1 means none is picked
    ''' yet, and cmd_save_Click refuses to import in that state. It is set by
    ''' lbl_groupSet_LinkClicked or by applying a template.
    ''' </summary>
    Private sGroupSet As Integer    '' Выбранная категория товаров
    ''' <summary>
    ''' Used only in column mode, when a row's category cell is empty and r_groupSetIfEmpty is
    ''' chosen. -1 means none is picked.
    ''' </summary>
    Private sGroupSetIfEmpty As Integer  '' Присвоить категорию, ЕСЛИ поле пустое
    ''' <summary>
    ''' Used only in column mode, when the cell names a category that checkGoodGroupInBase cannot
    ''' find and r_groupSetIfNew is chosen. -1 means none is picked.
    ''' </summary>
    Private sGroupSetIfNew As Integer  '' Присвоить категорию, ЕСЛИ НОВАЯ категория
    ''' <summary>
    ''' Path returned by getSheetsFromDocument. loadDataFromDocument opens this path rather than the
    ''' text box text. While it is empty, the sheet and column groups stay locked.
    ''' </summary>
    Private tempExcelFilePath As String '' путь ко временному файлу
    ''' <summary>
    ''' Folder with one XML file per template; each file name without its extension is the template
    ''' name listed in cmo_template.
    ''' </summary>
    Private templatesPath As String = Paths.AppDataPath & "\Templates\ExcelImportToCatalog"

    ''' <summary>
    ''' The access check runs first, and the form closes at once if it returns
    ''' defs.authUserId_cancel, so no setup below runs for a refused user. The rest puts every
    ''' control into its starting state, so a freshly opened form carries no mapping from an earlier
    ''' use.
    ''' </summary>
    Private Sub frm_goodsAddToCatalogFromExcel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' проверяем права пользоватея
            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.goods_add, -1, False) = defs.authUserId_cancel Then Me.Close() : Exit Sub

            '' Очищаем временные файлы
            tempExcelFilePath = String.Empty

            '' настраиваем дизайн
            formsDesign.setButtonStyle(cmd_save, cmd_cancel, New Button() {cmd_open}, Nothing)
            Me.BackColor = design.backColor
            locate.translateForm(Me, Nothing)

            '' Обнуляем всё
            For Each exc As NumericUpDown In {num_name, num_barcode, num_group, num_price0, num_price1, num_price2, num_price3, _
                                              num_count, num_comment, num_ext1, num_ext2, num_ext3, num_ext4, num_ext5}
                exc.Value = 0
            Next

            For Each lbl As Label In {lbl_nameCollumn, lbl_barcodeCollumn, lbl_groupCollumn, lbl_price0Collumn, lbl_price1Collumn, lbl_price2Collumn, lbl_price3Collumn,
                                      lbl_priceCCollumn, lbl_countCollumn, lbl_commentCollumn, lbl_ext1Collumn, lbl_ext2Collumn, lbl_ext3Collumn, lbl_ext4Collumn, lbl_ext5Collumn}
                lbl.Text = String.Empty
            Next
            txt_pathToExcelFile.Clear()


            ' Checking these sets the defaults. In Windows Forms, checking a radio button clears
            ' the other radio buttons in the same container, so each checked one wins within its
            ' own group.
            For Each rd As RadioButton In {r_activeSheet, r_barcodeSetEmptyIfEmpty, r_groupSetIfEmpty, r_groupAddToBaseIfNew, r_groupSet}
                rd.Checked = True
            Next

            For Each chk As CheckBox In {chk_price0NextIfEmpty, chk_price1NextIfEmpty, chk_price2NextIfEmpty, chk_price3NextIfEmpty, chk_priceCNextIfEmpty, _
                                         chk_countNextIfEmpty, chk_commentNextIfEmpty, chk_ext1NextIfEmpty, chk_ext2NextIfEmpty, chk_ext3NextIfEmpty, chk_ext4NextIfEmpty, _
                                         chk_ext5NextIfEmpty}
                ' A skip checkbox stays off and disabled until num_name_ValueChanged sees its
                ' column spinner rise above zero.
                chk.Checked = False : chk.Enabled = False
            Next

            ' These stay locked until cmd_open_Click gets a non-empty path back for a chosen file.
            For Each cg As GroupBox In {g_barcodeIfEmpty, g_groupIfEmty, g_groupIfNew, g_sheetWithData, g_collumns}
                cg.Enabled = False
            Next
            ' Each fallback category link is clickable only while its radio is checked;
            ' r_groupSetIfEmpty_CheckedChanged and r_groupSetIfNew_CheckedChanged keep this in
            ' step later.
            lbl_groupSetIfEmpty.Enabled = r_groupSetIfEmpty.Checked
            lbl_groupSetIfNew.Enabled = r_groupSetIfNew.Checked

            ' -1 marks each category slot as not yet chosen; cmd_save_Click checks for this value
            ' before allowing the import.
            sGroupSet = -1
            sGroupSetIfEmpty = -1
            sGroupSetIfNew = -1
            For Each l As Label In {lbl_groupSet, lbl_groupSetIfEmpty, lbl_groupSetIfNew}
                l.Text = "Выбрать"
            Next
            ' The sheet list is usable only with the "selected sheet" option. r_activeSheet was
            ' just checked, so the list starts disabled.
            cmo_dataSheet.Enabled = r_selectedSheet.Checked

            '' Настраиваем ценовые категории
            '' цены
            Dim prices() As Label = {lbl_price1, lbl_price2, lbl_price3}
            Dim pricesNum() As NumericUpDown = {num_price1, num_price2, num_price3}
            Dim pricesCollumn() As Label = {lbl_price1Collumn, lbl_price2Collumn, lbl_price3Collumn}
            Dim pricesNextCheck() As CheckBox = {chk_price1NextIfEmpty, chk_price2NextIfEmpty, chk_price3NextIfEmpty}
            ' goodsProperty is asked with 1 to 3 while the control arrays are zero-based, hence i
            ' - 1. A price turned off disables its label, spinner, column label and skip checkbox
            ' together. The base price (num_price0) is not in this loop and stays enabled.
            For i = 1 To 3
                prices(i - 1).Text = goodsProperty.PriceName(i)
                Dim ison As Boolean = goodsProperty.PriceIsOn(i)
                prices(i - 1).Enabled = ison
                pricesNum(i - 1).Enabled = ison
                pricesCollumn(i - 1).Enabled = ison
                pricesNextCheck(i - 1).Enabled = ison
            Next
            '' цена в вал.
            Dim PriceIson As Boolean = goodsProperty.PriceCIsOn
            lbl_priceC.Enabled = PriceIson
            num_priceC.Enabled = PriceIson
            lbl_priceCCollumn.Enabled = PriceIson
            chk_priceCNextIfEmpty.Enabled = PriceIson

            '' Доп поля
            Dim ext() As Label = {lbl_ext1, lbl_ext2, lbl_ext3, lbl_ext4, lbl_ext5}
            Dim extNumeric() As NumericUpDown = {num_ext1, num_ext2, num_ext3, num_ext4, num_ext5}
            Dim extCollumn() As Label = {lbl_ext1Collumn, lbl_ext2Collumn, lbl_ext3Collumn, lbl_ext4Collumn, lbl_ext5Collumn}
            Dim extNextCheck() As CheckBox = {chk_ext1NextIfEmpty, chk_ext2NextIfEmpty, chk_ext3NextIfEmpty, chk_ext4NextIfEmpty, chk_ext5NextIfEmpty}

            ' Extra fields 1 to 5 get their captions from goodsProperty and are disabled as a
            ' whole row when switched off.
            For i = 1 To 5
                ext(i - 1).Text = goodsProperty.ExtCollumnName(i)
                Dim ison As Boolean = goodsProperty.ExtCollumnIsOn(i)
                ext(i - 1).Enabled = ison
                extNumeric(i - 1).Enabled = ison
                extCollumn(i - 1).Enabled = ison
                extNextCheck(i - 1).Enabled = ison
            Next

            ' загружаем шаблоны
            loadTemplates()
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка загрузки формы для загрузки товаров", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every column spinner, on ValueChanged and also on KeyUp, so typed digits
    ''' update the labels before focus leaves. The spinner name from its fifth character on (after
    ''' "num_") builds Like patterns. For example, num_price1 gives "lbl_price1*", which only
    ''' lbl_price1Collumn fits, and "chk_price1*", which only chk_price1NextIfEmpty fits.
    ''' </summary>
    Private Sub num_name_ValueChanged(sender As Object, e As EventArgs) Handles num_name.ValueChanged, num_barcode.ValueChanged, num_barcode.KeyUp, num_group.ValueChanged, num_price0.ValueChanged, num_price1.ValueChanged, num_price2.ValueChanged, num_price3.ValueChanged, num_count.ValueChanged, num_comment.ValueChanged, num_ext1.ValueChanged, num_ext2.ValueChanged, num_ext3.ValueChanged, num_ext4.ValueChanged, num_ext5.ValueChanged, num_priceC.ValueChanged, num_priceC.KeyUp, num_name.KeyUp, num_group.KeyUp, num_price0.KeyUp, num_price1.KeyUp, num_price2.KeyUp, num_price3.KeyUp, num_count.KeyUp, num_comment.KeyUp, num_ext1.KeyUp, num_ext2.KeyUp, num_ext3.KeyUp, num_ext4.KeyUp, num_ext5.KeyUp
        Try
            Dim t() As Label = {lbl_nameCollumn, lbl_barcodeCollumn, lbl_groupCollumn, lbl_price0Collumn, lbl_price1Collumn, lbl_price2Collumn, lbl_price3Collumn,
                                      lbl_priceCCollumn, lbl_countCollumn, lbl_commentCollumn, lbl_ext1Collumn, lbl_ext2Collumn, lbl_ext3Collumn, lbl_ext4Collumn, lbl_ext5Collumn}
            For Each l As Label In t
                Dim nud As NumericUpDown = sender
                ' The column label shows Num2ABC of the spinner value; a value of 0 is passed
                ' through too.
                If l.Name Like "lbl_" & Mid(nud.Name, 5) & "*" Then l.Text = Num2ABC(CInt(nud.Value))
            Next

            For Each chk As CheckBox In {chk_price0NextIfEmpty, chk_price1NextIfEmpty, chk_price2NextIfEmpty, chk_price3NextIfEmpty, chk_priceCNextIfEmpty, _
                                         chk_countNextIfEmpty, chk_commentNextIfEmpty, chk_ext1NextIfEmpty, chk_ext2NextIfEmpty, chk_ext3NextIfEmpty, chk_ext4NextIfEmpty, _
                                         chk_ext5NextIfEmpty}
                ' A skip checkbox is usable only while its column is mapped (value above zero).
                ' The name, barcode and group spinners have no skip checkbox in this list, so for
                ' them this loop changes nothing.
                If chk.Name Like "chk_" & Mid(CType(sender, NumericUpDown).Name, 5) & "*" Then chk.Enabled = CType(sender, NumericUpDown).Value > 0
            Next

        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка изменения значения в поле", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' A second handler on num_barcode. The empty-barcode options only apply once a barcode column
    ''' is mapped, so the group is enabled only for values above zero.
    ''' </summary>
    Private Sub hideBarcodeGroup() Handles num_barcode.ValueChanged
        g_barcodeIfEmpty.Enabled = num_barcode.Value > 0
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, focusing the control at
    ''' fault and showing a tip beside it. Only when every check passes does it run the import and
    ''' close the form.
    ''' </summary>
    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
        Try
            '' логические проверки НАЧАЛО
            '' проверяем путь к файлу
            If txt_pathToExcelFile.TextLength < 3 Then
                ' The length check looks at the text box, while the import itself opens
                ' tempExcelFilePath.
                txt_pathToExcelFile.Focus() : showTip("Неверный путь", "Путь к документу слишком короткий", txt_pathToExcelFile, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom) : Exit Sub
            End If

            '' проверяем, выбран ли лист 
            If r_selectedSheet.Checked And cmo_dataSheet.SelectedIndex = -1 Then
                ' With "selected sheet" chosen, a sheet must be picked, since its list position
                ' becomes the sheet index in loadDataFromDocument.
                cmo_dataSheet.Focus() : showTip("Не выбран лист", "Необходимо указать лист, с которого будут загружаться данные", cmo_dataSheet, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom) : Exit Sub
            End If

            '' номер столбца для загрузки наименования
            If num_name.Value = 0 Then
                ' The name column is the only mandatory mapping, because loadDataFromDocument uses
                ' the name cell to decide whether a row holds a good at all.
                num_name.Focus() : showTip("Не указан столбец", "Необходимо указать номер столбца для загрузки наименования", num_name, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom) : Exit Sub
            End If

            '' Проверяем присвоение категорий
            '' сперва если выбрано одна категория для всего документа
            If r_groupSet.Checked Then
                '' проверяем, выбрана ли
                If sGroupSet = -1 Then
                    ' In single-category mode the one category must be picked; the fallback
                    ' categories are not checked in this mode.
                    lbl_groupSet.Focus() : showTip("Необходимо выбрать категорию", "Вы указали, что для товаров должна быть присвоена категория, но не выбрали ее", lbl_groupSet, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom) : Exit Sub
                End If

                '' проверяем, разрешен ли тип
                If tellavel.db.goodsAndCategories.groups.getGroupsList.Where(Function(x) x.id = sGroupSet).First.goodsType = tellavel.db.goodsAndCategories.goodsTypes.certificates Then
                    ' Reached when the chosen category's goods type is certificates; such a
                    ' category is refused as a target for imported goods.
                    showTip("Нельзя загружать в эту категорию", "Это категория содержит товары с типом ""Подарочный сертификат"" и в нее нельзя добавлять другие товары из документа", lbl_groupSet, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom) : Exit Sub
                End If
            End If
            '' все сложнее, если назначается когда пусто
            If r_groupSet.Checked = False Then
                '' сперва проверяем, если нужно присвоить если пусто, но пусто нет выбора
                If r_groupSetIfEmpty.Checked Then
                    ' In column mode, each fallback category is checked only when its option is
                    ' chosen. Choosing the option without picking a category stops the save here.
                    If sGroupSetIfEmpty = -1 Then lbl_groupSetIfEmpty.Focus() : showTip("Необходимо выбрать категорию", "Вы указали, что если столбец не содержит название категории," & vbLf & "    то товару должна быть присвоена категория, но не выбрали ее", lbl_groupSetIfEmpty, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom) : Exit Sub

                    '' проверяем, разрешен ли тип
                    If tellavel.db.goodsAndCategories.groups.getGroupsList.Where(Function(x) x.id = sGroupSetIfEmpty).First.goodsType = tellavel.db.goodsAndCategories.goodsTypes.certificates Then
                        showTip("Нельзя загружать в эту категорию", "Это категория содержит товары с типом ""Подарочный сертификат"" и в нее нельзя добавлять другие товары из документа", lbl_groupSetIfEmpty, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom) : Exit Sub
                    End If
                End If

                '' проверяем, если нужно присвоить если новая категория
                If r_groupSetIfNew.Checked Then
                    ' Same rule for the fallback used when the column names a category that is not
                    ' in the database.
                    If sGroupSetIfNew = -1 Then lbl_groupSetIfNew.Focus() : showTip("Необходимо выбрать категорию", "Вы указали, что в случае, когда в базе нет категории с таким названием," & vbLf & "    товару должна быть присвоена категория, но не выбрали ее", lbl_groupSetIfNew, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom) : Exit Sub

                    '' проверяем, разрешен ли тип
                    If tellavel.db.goodsAndCategories.groups.getGroupsList.Where(Function(x) x.id = sGroupSetIfNew).First.goodsType = tellavel.db.goodsAndCategories.goodsTypes.certificates Then
                        ' The new-category fallback may not be a certificates category either,
                        ' matching the single-category check.
                        showTip("Нельзя загружать в эту категорию", "Это категория содержит товары с типом ""Подарочный сертификат"" и в нее нельзя добавлять другие товары из документа", lbl_groupSetIfNew, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom) : Exit Sub
                    End If
                End If
            End If

            '' номер столбца при воссоздании категории
            If r_groupFromCollumn.Checked And CInt(num_group.Value) < 1 Then
                ' Reached when categories are read from a column but num_group is 0, which would
                ' give cell index -1 during the import.
                num_group.Focus() : showTip("Не указан столбец", "Номер столбца  должен быть больше нуля", num_group, ToolTipIcon.Warning, False, Funcs.TipPosition.bottom) : Exit Sub
            End If
            '' логические проверки КОНЕЦ

            loadDataFromDocument()
            ' The form closes once loadDataFromDocument returns, whether it imported rows or
            ' showed its own error, because that method catches its exceptions itself.
            Me.Close()
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка нажатия кнопки сохранить", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Switching between reading the category from a column and using one category for all rows
    ''' decides which controls apply. Column mode enables the column spinner and both fallback
    ''' groups; the other mode enables only the single-category link.
    ''' </summary>
    Private Sub r_groupFromCollumn_CheckedChanged(sender As Object, e As EventArgs) Handles r_groupFromCollumn.CheckedChanged
        Dim vis As Boolean = r_groupFromCollumn.Checked
        g_groupIfEmty.Enabled = vis
        g_groupIfNew.Enabled = vis
        num_group.Enabled = vis
        ' The link for a single category is active only while the category is not read from a column.
        lbl_groupSet.Enabled = Not vis
    End Sub

    ''' <summary>
    ''' The link stays clickable only while its option is chosen, the same condition under which
    ''' cmd_save_Click checks sGroupSetIfEmpty.
    ''' </summary>
    Private Sub r_groupSetIfEmpty_CheckedChanged(sender As Object, e As EventArgs) Handles r_groupSetIfEmpty.CheckedChanged
        lbl_groupSetIfEmpty.Enabled = r_groupSetIfEmpty.Checked
    End Sub

    ''' <summary>
    ''' Same pairing for the new-category fallback and sGroupSetIfNew.
    ''' </summary>
    Private Sub r_groupSetIfNew_CheckedChanged(sender As Object, e As EventArgs) Handles r_groupSetIfNew.CheckedChanged
        lbl_groupSetIfNew.Enabled = r_groupSetIfNew.Checked
    End Sub

    ' процедура для изменения категорий
    Private Sub lbl_groupSet_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_groupSetIfEmpty.LinkClicked, lbl_groupSetIfNew.LinkClicked, lbl_groupSet.LinkClicked
        ' One handler serves all three category links, and the sender decides which field gets the
        ' id. Cancelling the dialog leaves both the label and the id unchanged. A dialog result of
        ' -1 resets the label to "Выбрать" and the field to -1, the unselected state.
        Try
            '' показываем форму
            frm_CategorySelect.ShowDialog()
            If frm_CategorySelect.Canceled Then Exit Sub

            '' пробуем записать информацию
            Dim lbl As Label = sender
            ' Stays -1 when no category is returned, so the matching field goes back to the
            ' unselected state checked by cmd_save_Click.
            Dim categoryId As Integer = -1

            If frm_CategorySelect.SelectCategoryId = -1 Then
                lbl.Text = "Выбрать"
            Else
                categoryId = frm_CategorySelect.SelectCategoryId
                lbl.Text = goodGroupName(categoryId)

            End If

            '' определяем, куда записывать ИД категории
            Select Case lbl.Name
                ' The dispatch relies on the designer names of the three link labels. A name that
                ' matches no Case changes no field, although the label text was already updated
                ' above.
                Case "lbl_groupSet" : sGroupSet = categoryId : nlogger.Debug("set group")
                Case "lbl_groupSetIfEmpty" : sGroupSetIfEmpty = categoryId
                Case "lbl_groupSetIfNew" : sGroupSetIfNew = categoryId
            End Select
        Catch ex As Exception
            Dim t As String = "Ошибка при изменении категории"
            frm_errorMsg.[error](t, ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen sheet row by row and inserts one goods record for each row that has a name
    ''' and passes every skip rule. All settings are read from the controls at call time. The
    ''' inserts, and any categories created on the way, run between SQLbegin and SQLcommit, and an
    ''' exception reaching the outer Catch calls SQLrollback.
    ''' </summary>
    Private Sub loadDataFromDocument()
        Try
            Dim wb As NPOI.SS.UserModel.IWorkbook
            Dim sheet As NPOI.SS.UserModel.ISheet
            Dim excelStream As FileStream = Nothing
            '' открываем файл
            Try
                ' The file is opened read-only. The reader is chosen by extension: a path ending
                ' in ".xlsx" goes to NPOI's XSSF workbook, and anything else to the HSSF (.xls)
                ' workbook. The stream is closed once the workbook object has been built from it.
                excelStream = New FileStream(tempExcelFilePath, FileMode.Open, FileAccess.Read)
                If tempExcelFilePath.EndsWith(".xlsx") Then wb = New NPOI.XSSF.UserModel.XSSFWorkbook(excelStream) Else wb = New NPOI.HSSF.UserModel.HSSFWorkbook(excelStream)
                excelStream.Close()
            Catch ex As Exception
                ' A file that cannot be read ends the import with a message box and a log entry,
                ' before any transaction is started.
                If excelStream IsNot Nothing Then excelStream.Close()
                MessageBox.Show("При открытии документа Excel возникла ошибка: " & ex.ToString & vbCrLf & vbCrLf & _
                    "Откройте документ в Excel, сохраните его под другим именем и попробуйте снова.", "TELLAVEL.Market - добавление товаров в каталог из Excel", MessageBoxButtons.OK, MessageBoxIcon.Error)
                nlogger.Error(ex, "Ошибка при открытии документа Excel при добавлении товаров в каталог.")
                Exit Sub
            End Try

            Dim sTemp As Integer

            '' лист с данными
            If r_activeSheet.Checked Then
                ' ActiveSheetIndex is the sheet stored as active in the file. Otherwise the
                ' position in cmo_dataSheet is used directly as the sheet index, so the list must
                ' be in workbook order.
                sheet = wb.GetSheetAt(wb.ActiveSheetIndex)
            Else
                sTemp = cmo_dataSheet.SelectedIndex
                sheet = wb.GetSheetAt(sTemp)
            End If

            ' LastRowNum is the zero-based index of the last row, which is why the loop below runs
            ' 0 To rowCount inclusive. Row 0 is read like any other, so a header row goes through
            ' the same name and skip rules as data rows.
            Dim rowCount As Integer = sheet.LastRowNum
            nlogger.Debug("Количество строк: " & rowCount)

            '' столбцы с данными
            Dim nameC As Integer = CInt(num_name.Value) - 1
            Dim barcodeC As Integer = CInt(num_barcode.Value) - 1
            Dim groupC As Integer = CInt(num_group.Value) - 1
            Dim price0 As Integer = CInt(num_price0.Value) - 1
            Dim price1 As Integer = CInt(num_price1.Value) - 1
            Dim price2 As Integer = CInt(num_price2.Value) - 1
            Dim price3 As Integer = CInt(num_price3.Value) - 1
            Dim priceC As Integer = CInt(num_priceC.Value) - 1
            Dim countC As Integer = CInt(num_count.Value) - 1
            Dim commentC As Integer = CInt(num_comment.Value) - 1
            Dim ext1C As Integer = CInt(num_ext1.Value) - 1
            Dim ext2C As Integer = CInt(num_ext2.Value) - 1
            Dim ext3C As Integer = CInt(num_ext3.Value) - 1
            Dim ext4C As Integer = CInt(num_ext4.Value) - 1
            Dim ext5C As Integer = CInt(num_ext5.Value) - 1

            '' переменные
            Dim importCount As Integer = 0

            nlogger.Debug("Начинаю транзакцию и цикл")
            ' One transaction covers every insert of this run; it stays open until the loop has
            ' finished.
            SQLbegin()
            For id = 0 To rowCount

                ' Per-row defaults: unmapped or empty fields are stored as empty text or zero, and
                ' the category stays -1 unless a rule below sets it.
                Dim name As String = String.Empty
                Dim barcode As String = String.Empty
                Dim gr As Integer = -1
                Dim price_0 As Decimal = Nothing
                Dim price_1 As Decimal = Nothing
                Dim price_2 As Decimal = Nothing
                Dim price_3 As Decimal = Nothing
                Dim price_c As Decimal = Nothing
                Dim count As Decimal = Nothing
                Dim comment As String = String.Empty
                Dim ext1 As String = String.Empty
                Dim ext2 As String = String.Empty
                Dim ext3 As String = String.Empty
                Dim ext4 As String = String.Empty
                Dim ext5 As String = String.Empty

                Dim r As NPOI.SS.UserModel.IRow = sheet.GetRow(id)
                ' GetRow returns Nothing for rows that hold no cells in the file, so gaps in the
                ' sheet are skipped.
                If IsNothing(r) Then Continue For

                '' проверяем, что товар вообще есть
                Dim c As NPOI.SS.UserModel.ICell = r.GetCell(nameC)
                ' A row counts as a good only when its name cell gives a non-empty text; otherwise
                ' the row is skipped before any other column is read.
                Dim vl As Object = getValueFromExcelCell(c, False)

                If IsNothing(vl) Then Continue For
                name = vl.ToString
                If name.Length = 0 Then Continue For

                '' штрих-код
                If barcodeC > -1 Then
                    Dim c_barcode As NPOI.SS.UserModel.ICell = r.GetCell(barcodeC)
                    Dim barcodeEmpty As Boolean = False
                    Dim vl_barcode As Object = getValueFromExcelCell(c_barcode, False)
                    If IsNothing(vl_barcode) Then
                        barcodeEmpty = True
                    Else
                        barcode = vl_barcode.ToString
                        If barcode.Length = 0 Then barcodeEmpty = True
                    End If

                    '' если пусто, то генерируем или пропускаем
                    If barcodeEmpty Then
                        ' For an empty barcode cell, the chosen radio decides: generate a new
                        ' code, skip the whole row, or store an empty barcode. With "skip", no
                        ' other field of the row is read.
                        If r_barcodeAutoGenerate.Checked Then barcode = barcodes.randomShtrihCode("", True, Nothing)
                        If r_barcodeNextIfEmpty.Checked Then Continue For
                        If r_barcodeSetEmptyIfEmpty.Checked Then barcode = String.Empty
                    End If
                End If

                '' категория
                If r_groupSet.Checked Then gr = sGroupSet
                ' In column mode the cell text is looked up without regard to case or surrounding
                ' spaces, so " Drinks " finds an existing "DRINKS" category and takes its id. On a
                ' miss, the chosen option either creates a new category of type singleOrBundle or
                ' uses sGroupSetIfNew.
                If r_groupFromCollumn.Checked Then
                    Dim groupCell As NPOI.SS.UserModel.ICell = r.GetCell(groupC)
                    Dim groupEmpty As Boolean = False
                    Dim groupValue As Object = getValueFromExcelCell(groupCell, False)
                    If IsNothing(groupValue) Then
                        groupEmpty = True
                    Else
                        Dim group As String = groupValue.ToString
                        If group.Length = 0 Then
                            groupEmpty = True
                        Else
                            '' проверяем, есть ли такая категория в базе
                            Dim gr_temp As Integer = checkGoodGroupInBase(group, -1)
                            If gr_temp = -1 Then
                                If r_groupAddToBaseIfNew.Checked Then gr = createGoodGroup(group, tellavel.db.goodsAndCategories.goodsTypes.singleOrBundle)
                                If r_groupSetIfNew.Checked Then gr = sGroupSetIfNew
                            Else
                                gr = gr_temp
                            End If
                        End If
                    End If

                    '' если пусто
                    If groupEmpty Then
                        ' An empty category cell either drops the row or uses sGroupSetIfEmpty,
                        ' depending on the chosen option; otherwise gr stays -1.
                        If r_groupNextIfEmpty.Checked Then Continue For
                        If r_groupSetIfEmpty.Checked Then gr = sGroupSetIfEmpty
                    End If
                End If

                '' цена 0
                If price0 > -1 Then
                    ' Numeric fields count as empty only when the cell gives Nothing. A present
                    ' value is turned into a number with Val, and an empty cell leaves the field
                    ' at zero. When the field's skip checkbox is ticked, an empty cell drops the
                    ' whole row.
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(price0)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        price_0 = Val(fieldValue)
                    End If
                    If fieldEmpty Then If chk_price0NextIfEmpty.Checked Then Continue For
                End If

                '' цена 1
                If price1 > -1 Then
                    ' The remaining prices, the currency price and the stock count below repeat
                    ' this rule, each with its own column and skip checkbox.
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(price1)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        price_1 = Val(fieldValue)
                    End If
                    If fieldEmpty Then If chk_price1NextIfEmpty.Checked Then Continue For
                End If

                '' цена 2
                If price2 > -1 Then
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(price2)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        price_2 = Val(fieldValue)
                    End If
                    If fieldEmpty Then If chk_price2NextIfEmpty.Checked Then Continue For
                End If

                '' цена 3
                If price3 > -1 Then
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(price3)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        price_3 = Val(fieldValue)
                    End If
                    If fieldEmpty Then If chk_price3NextIfEmpty.Checked Then Continue For
                End If

                '' цена c
                If priceC > -1 Then
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(priceC)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        price_c = Val(fieldValue)
                    End If
                    If fieldEmpty Then If chk_priceCNextIfEmpty.Checked Then Continue For
                End If

                '' остаток
                If countC > -1 Then
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(countC)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        count = Val(fieldValue)
                    End If
                    If fieldEmpty Then If chk_countNextIfEmpty.Checked Then Continue For
                End If

                '' комментарий
                If commentC > -1 Then
                    ' Text fields differ from the numeric ones: a zero-length string also counts
                    ' as empty before the skip checkbox is consulted.
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(commentC)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        comment = fieldValue.ToString
                        If comment.Length = 0 Then fieldEmpty = True
                    End If
                    If fieldEmpty Then If chk_commentNextIfEmpty.Checked Then Continue For
                End If

                '' доп.поле 1
                If ext1C > -1 Then
                    ' The five extra fields repeat the text-field rule, each with its own column
                    ' index and skip checkbox.
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(ext1C)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        ext1 = fieldValue.ToString
                        If ext1.Length = 0 Then fieldEmpty = True
                    End If
                    If fieldEmpty Then If chk_ext1NextIfEmpty.Checked Then Continue For
                End If

                ''  доп.поле2
                If ext2C > -1 Then
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(ext2C)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        ext2 = fieldValue.ToString
                        If ext2.Length = 0 Then fieldEmpty = True
                    End If
                    If fieldEmpty Then If chk_ext2NextIfEmpty.Checked Then Continue For
                End If

                ''  доп.поле 3
                If ext3C > -1 Then
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(ext3C)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        ext3 = fieldValue.ToString
                        If ext3.Length = 0 Then fieldEmpty = True
                    End If
                    If fieldEmpty Then If chk_ext3NextIfEmpty.Checked Then Continue For
                End If

                ''  доп.поле 4
                If ext4C > -1 Then
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(ext4C)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        ext4 = fieldValue.ToString
                        If ext4.Length = 0 Then fieldEmpty = True
                    End If
                    If fieldEmpty Then If chk_ext4NextIfEmpty.Checked Then Continue For
                End If

                ''  доп.поле 5
                If ext5C > -1 Then
                    Dim fieldCell As NPOI.SS.UserModel.ICell = r.GetCell(ext5C)
                    Dim fieldEmpty As Boolean = False
                    Dim fieldValue As Object = getValueFromExcelCell(fieldCell, False)
                    If IsNothing(fieldValue) Then
                        fieldEmpty = True
                    Else
                        ext5 = fieldValue.ToString
                        If ext5.Length = 0 Then fieldEmpty = True
                    End If
                    If fieldEmpty Then If chk_ext5NextIfEmpty.Checked Then Continue For
                End If

                '' создаем название
                SQLInsertUpdate("INSERT INTO goods (name, barcode, group_id, price, price1, price2, price3, priceC, stock, comment, ext1, ext2, ext3, ext4, ext5, set_status,is_deleted) " &
                                "VALUES('" & TextSQL(name) & "', '" & TextSQL(barcode) & "', '" & gr & "','" & SummSQL(price_0.ToString) & "','" & SummSQL(price_1.ToString) & "','" & SummSQL(price_2.ToString) & "', " &
                                "'" & SummSQL(price_3.ToString) & "', '" & SummSQL(price_c.ToString) & "','" & SummSQL(count.ToString) & "','" & TextSQL(comment) & "','" & TextSQL(ext1) & "','" & TextSQL(ext2) & "','" &
                                TextSQL(ext3) & "','" & TextSQL(ext4) & "','" & TextSQL(ext5) & "',0,0)", True)
                ' The row is counted only after its insert, so skipped rows are left out of the
                ' total. Text values pass through TextSQL and numbers through SummSQL before being
                ' joined into the statement, and each row is written with set_status and
                ' is_deleted at 0.
                importCount = importCount + 1
            Next

            ' The commit happens only after the last row; the notification then reports how many
            ' records were inserted, shown for 10.
            SQLcommit()
            showNotification("Данные успешно загружены", "Из Excel успешно добавлено " & importCount & " записей в каталог товаров", 10, False)
        Catch ex As Exception
            ' Exceptions reaching here, from the sheet, the row reading or an insert, roll back
            ' through SQLrollback and are reported. The category helpers catch their own errors
            ' and return -1 instead of throwing.
            SQLrollback()
            frm_errorMsg.[error]("Ошибка при загрузке данных из документа", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the lowest id of a non-deleted category whose name equals the given text, after
    ''' trimming and ignoring case. Rows with goods_type 7 are excluded, and when goodType is not -1
    ''' the type must also match. Both "nothing found" and a failed query give -1, and
    ''' loadDataFromDocument handles either as a new category.
    ''' </summary>
    Public Function checkGoodGroupInBase(goodGroup As String, Optional goodType As Integer = -1) As Integer
        Try
            goodGroup = Trim(goodGroup).ToLower
            Dim dt As DataTable = SQLSelect("SELECT id FROM GoodsCategories WHERE LOWER(name)='" & TextSQL(goodGroup) & "' and is_deleted=0 and goods_type <>7 " & _
                                            If(goodType <> -1, " and goods_type='" & goodType & "' ", " ") & " ORDER BY id LIMIT 1").Tables(0)
            If dt.Rows.Count > 0 Then checkGoodGroupInBase = dt.Rows(0).Item(0) Else checkGoodGroupInBase = -1
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка получения ИД категории из БД", ex, True)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Inserts a top-level category (id_parent -1) with empty units. Weight-type categories get
    ''' digits 3, and every other type gets 0. The new id is read back as the highest id in
    ''' GoodsCategories, and -1 is returned if either statement throws.
    ''' </summary>
    Public Function createGoodGroup(goodGroupName As String, Optional goodType As Integer = 0) As Integer
        Try
            goodGroupName = Trim(goodGroupName)
            Dim digits As Integer = 0 '' товары - int
            If goodType = tellavel.db.goodsAndCategories.goodsTypes.weight Then digits = 3

            SQLInsertUpdate("INSERT INTO GoodsCategories (name, id_parent, goods_type, units, digits, is_deleted) " & _
                            "VALUES ('" & TextSQL(goodGroupName) & "', -1, '" & goodType & "','', " & digits & ", 0)", True)

            Return SQLSelect("SELECT id FROM goodsCategories ORDER by id DESC LIMIT 1").Tables(0).Rows(0).Item(0)
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка создания новой категории", ex, True)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Puts the picked file name in the text box and passes it to getSheetsFromDocument, which
    ''' fills cmo_dataSheet. The sheet and column groups unlock only when a non-empty path comes
    ''' back, and that returned path is what loadDataFromDocument later opens.
    ''' </summary>
    Private Sub cmd_open_Click(sender As Object, e As EventArgs) Handles cmd_open.Click
        Try
            Dim op As New OpenFileDialog
            With op
                .Title = "Выберите документ"
                .Filter = "Книга Excel |*.xls; *.xlsx;|Все файлы|*.*"
                .FileName = String.Empty
                .ShowDialog()
            End With

            txt_pathToExcelFile.Text = op.FileName
            tempExcelFilePath = getSheetsFromDocument(cmo_dataSheet, txt_pathToExcelFile.Text)
            If tempExcelFilePath.Length > 0 Then
                g_sheetWithData.Enabled = True
                g_collumns.Enabled = True
            End If
        Catch ex As Exception
            Dim t As String = "Ошибка при выборе документа"
            frm_errorMsg.[error](t, ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the sheet list usable only while a specific sheet, rather than the active one, is
    ''' chosen.
    ''' </summary>
    Private Sub r_selectedSheet_CheckedChanged(sender As Object, e As EventArgs) Handles r_selectedSheet.CheckedChanged
        cmo_dataSheet.Enabled = r_selectedSheet.Checked
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        saveTemplate()
    End Sub

    ''' <summary>
    ''' Saves the current mapping as templatesPath\&lt;name&gt;.xml through setSetup. It writes
    ''' section "Main", with one key per control name plus the three category ids. A document must
    ''' be chosen first, the current template name is suggested, and an existing file is overwritten
    ''' only after confirmation. The apply handler reads the same keys, so the control lists in both
    ''' methods must stay in step.
    ''' </summary>
    Private Sub saveTemplate()
        Try
            '' проверяем, что у нас вообще выбран путь
            If txt_pathToExcelFile.TextLength = 0 Then
                MsgBox("Перед сохранением шаблона должен быть выбран документ.")
                Exit Sub
            End If
            If Not IO.Directory.Exists(templatesPath) Then IO.Directory.CreateDirectory(templatesPath)

            '' проверяем название 
            Dim t As String = "Новый шаблон"
            If cmo_template.Text.Length > 0 Then t = cmo_template.Text

            ' InputBox returns an empty string when cancelled, which ends up at the "too short"
            ' message.
            Dim newName = InputBox("Введите название шаблона", , t)
            If newName.Length = 0 Then MsgBox("Слишком короткое название шаблона") : Exit Sub
            t = newName

            '' проверяем наличие файла 
            Dim path As String = templatesPath & "\" & t & ".xml"
            ' The typed name becomes the file name as it stands, inside templatesPath.
            If IO.File.Exists(path) Then
                If MsgBox("Шаблон с таким именем существует, перезаписать?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            End If

            '' сохраняем
            '' чекбоксы радио
            For Each R As RadioButton In {r_activeSheet, r_selectedSheet,
                                          r_barcodeAutoGenerate, r_barcodeNextIfEmpty, r_barcodeSetEmptyIfEmpty,
                                          r_groupAddToBaseIfNew, r_groupFromCollumn, r_groupNextIfEmpty, r_groupSet, r_groupSetIfEmpty, r_groupSetIfNew}
                setSetup("Main", R.Name, R.Checked.ToString, path, False)
            Next

            '' числовые значения
            For Each Nud As NumericUpDown In {num_barcode, num_comment, num_count, num_ext1, num_ext2, num_ext3, num_ext4, num_ext5,
                                              num_group, num_name, num_price0, num_price1, num_price2, num_price3, num_priceC}
                setSetup("Main", Nud.Name, Nud.Value.ToString, path, False)
            Next

            '' чекбоксы
            For Each Chk As CheckBox In {chk_commentNextIfEmpty, chk_countNextIfEmpty, chk_ext1NextIfEmpty, chk_ext2NextIfEmpty, chk_ext3NextIfEmpty, chk_ext4NextIfEmpty,
                                         chk_ext5NextIfEmpty, chk_price0NextIfEmpty, chk_price1NextIfEmpty, chk_price2NextIfEmpty, chk_price3NextIfEmpty, chk_priceCNextIfEmpty}
                setSetup("Main", Chk.Name, Chk.Checked.ToString, path, False)
            Next

            '' Категории
            setSetup("Main", "sGroupSet", sGroupSet.ToString, path, False)
            ' Categories are stored by id, not by name; applying the template rebuilds the label
            ' text from the id through goodGroupName.
            setSetup("Main", "sGroupSetIfEmpty", sGroupSetIfEmpty.ToString, path, False)
            setSetup("Main", "sGroupSetIfNew", sGroupSetIfNew.ToString, path, False)

            ' загружаем шаблоны
            loadTemplates()
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка сохранения шаблонов загрузки из Ексель", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the template list from the names of the XML files in templatesPath. A missing
    ''' folder leaves the list empty rather than creating the folder.
    ''' </summary>
    Private Sub loadTemplates()
        Try
            cmo_template.Items.Clear()
            If Not IO.Directory.Exists(templatesPath) Then Exit Sub

            '' сканируем все файлы в папке 
            Dim ff() As String = IO.Directory.GetFiles(templatesPath, "*.xml")
            For Each f As String In ff
                cmo_template.Items.Add(IO.Path.GetFileNameWithoutExtension(f))
            Next
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка загрузки списка шаблонов", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the file named by the combo text after confirmation, then reloads the list so the
    ''' deleted name disappears.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            If cmo_template.Text.Length = 0 Then MsgBox("Не выбран шаблон") : Exit Sub

            If MsgBox("Удалить шаблон?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            IO.File.Delete(templatesPath & "\" & cmo_template.Text & ".xml")

            '' обновляем список шаблонов
            loadTemplates()
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка удаления шаблона", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a saved template to the controls. A key the file lacks comes back from getSetup as
    ''' "ERROR" and becomes unchecked, 0 or -1. Setting spinner values raises num_name_ValueChanged,
    ''' so column labels and skip checkbox availability follow the template, and radio changes raise
    ''' their CheckedChanged handlers. A value outside a spinner's range, or text that CBool or CInt
    ''' cannot convert, throws; the Catch reports it, and controls already set keep their new
    ''' values.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            '' обязательные проверки
            '' проверяем, загружен ли документ
            If txt_pathToExcelFile.TextLength = 0 Then MsgBox("Сначала необходимо выбрать документ") : Exit Sub

            '' проверяем, выбран ли шаблон
            If cmo_template.Text.Length = 0 Then MsgBox("Не выбран шаблон для применения") : Exit Sub

            '' путь к файлу шаблона
            Dim t As String = cmo_template.Text
            Dim path As String = templatesPath & "\" & t & ".xml"

            Dim radios() As RadioButton = {r_activeSheet, r_selectedSheet,
                                          r_barcodeAutoGenerate, r_barcodeNextIfEmpty, r_barcodeSetEmptyIfEmpty,
                                          r_groupAddToBaseIfNew, r_groupFromCollumn, r_groupNextIfEmpty, r_groupSet, r_groupSetIfEmpty, r_groupSetIfNew}

            ' Each radio is set in list order; checking one clears the others in its container, so
            ' the stored flags decide the final choice in each group.
            For Each r As RadioButton In radios
                Dim d As String = getSetup("Main", r.Name, path, False)
                r.Checked = If(d = "ERROR", False, CBool(d))
            Next

            Dim cmo_Num() As NumericUpDown = {num_barcode, num_comment, num_count, num_ext1, num_ext2, num_ext3, num_ext4, num_ext5,
                                              num_group, num_name, num_price0, num_price1, num_price2, num_price3, num_priceC}
            For Each nu As NumericUpDown In cmo_Num
                Dim z As String = getSetup("Main", nu.Name, path, False)
                nu.Value = If(z = "ERROR", 0D, CDec(z))
            Next

            '' чекбоксы
            For Each Chk As CheckBox In {chk_commentNextIfEmpty, chk_countNextIfEmpty, chk_ext1NextIfEmpty, chk_ext2NextIfEmpty, chk_ext3NextIfEmpty, chk_ext4NextIfEmpty,
                                         chk_ext5NextIfEmpty, chk_price0NextIfEmpty, chk_price1NextIfEmpty, chk_price2NextIfEmpty, chk_price3NextIfEmpty, chk_priceCNextIfEmpty}
                ' Checkboxes are restored after the spinners, so their Enabled state has already
                ' been set from the template's column values.
                Dim d As String = getSetup("Main", Chk.Name, path, False)
                Chk.Checked = If(d = "ERROR", False, CBool(d))
            Next

            '' Категории
            Dim catID As String = getSetup("Main", "sGroupSet", path, False)
            ' -1 and the "Выбрать" text mark an unset slot, just as after form load; otherwise the
            ' label name comes from goodGroupName for the stored id.
            sGroupSet = If(catID = "ERROR", -1, CInt(catID))
            lbl_groupSet.Text = If(sGroupSet = -1, "Выбрать", goodGroupName(sGroupSet))

            catID = getSetup("Main", "sGroupSetIfEmpty", path, False)
            sGroupSetIfEmpty = If(catID = "ERROR", -1, CInt(catID))
            lbl_groupSetIfEmpty.Text = If(sGroupSetIfEmpty = -1, "Выбрать", goodGroupName(sGroupSetIfEmpty))

            catID = getSetup("Main", "sGroupSetIfNew", path, False)
            sGroupSetIfNew = If(catID = "ERROR", -1, CInt(catID))
            lbl_groupSetIfNew.Text = If(sGroupSetIfNew = -1, "Выбрать", goodGroupName(sGroupSetIfNew))
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка загрузки настроек из шаблона", ex, True)
        End Try
    End Sub
End Class
End Namespace
