' Sets up and drives the form that imports a waybill from a spreadsheet. The Load handler resets
' every column number, option and category choice to a known starting state. The change handlers
' then keep column labels and dependent controls enabled or filled in as the user picks columns. A
' column number of 0 means the column is unused, and the three chosen category ids live in
' sGroupSet, sGroupSetIfEmpty and sGroupSetIfNew, with -1 meaning none chosen. Saving runs
' checkForm before loadDataFromDocument, and templates persist the same controls and ids to XML
' files in templatesPath, keyed by control name.
Imports System.IO
Imports My
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports RenviZo.tellavel.db
Namespace RenviZo
Partial Public Class frm_waybillAddFromExcel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Translation and button styling run first, then the access check for the waybill-add action;
    ''' when it returns defs.authUserId_cancel the form closes before any control is reset. Any
    ''' exception during setup is reported through frm_errorMsg instead of stopping the form from
    ''' opening.
    ''' </summary>
    Private Sub frm_waybillAddFromExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            translateForm(Me, Nothing)

            setButtonStyle(cmd_save, cmd_cancel, Nothing, Nothing)

            txt_pathToExcelFile.Select()
            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.waybill_add, -1, False) = defs.authUserId_cancel Then Me.Close() : Exit Sub

            'фиксируем параметры
            Dim comboBoxesForReady() As ComboBox = {cmo_match1, cmo_match2, cmo_match3, cmo_match4}
            ' The three fixed entries always take indexes 0 to 2 of each match combo, so index 0
            ' means no match field is chosen; extension columns that are switched on follow from
            ' index 3.
            Dim constantItems() As String = {"-не выбран-", "Штрих-код", "Наименование"}

            For Each cmo In comboBoxesForReady
                cmo.Items.Clear()
                cmo.Items.AddRange(constantItems)
            Next

            ' Extension columns are appended in order 1 to 5, but only when switched on, so the
            ' meaning of an index above 2 depends on current settings: with ext1 off and ext2 on,
            ' index 3 names ext2. Every combo receives the same list in the same order.
            For c = 1 To 5
                For Each cmo In comboBoxesForReady
                    If goodsProperty.ExtCollumnIsOn(c) Then cmo.Items.Add(goodsProperty.ExtCollumnName(c))
                Next
            Next

            'чистим всего
            txt_pathToExcelFile.Clear()

            'делаем все неактивным
            Dim groupBoxesForControl() As GroupBox = {g_sheetWithData, g_collumns, g_parametrs, g_groupIfEmty, g_groupIfNew, g_barcodeIfEmpty, g_oldGoods, GroupBox1}
            ' Starts with the option groups disabled; in this file only g_barcodeIfEmpty,
            ' g_groupIfEmty and g_groupIfNew are turned back on, by the barcode-column and
            ' group-from-column handlers.
            For Each group As GroupBox In groupBoxesForControl
                group.Enabled = False
            Next

            ' A column label shows the text for its chosen column number and stays empty until a
            ' number is picked.
            Dim collumnsTextLabels() As Label = {lbl_barcodeCollumn, lbl_countCollumn, lbl_inPriceCollumn, lbl_groupCollumn, lbl_match1column, lbl_match2column, lbl_match3column, lbl_match4column, lbl_nameCollumn, lbl_priceCollumn, lbl_price1Collumn, lbl_price2Collumn, lbl_price3Collumn, lbl_priceCCollumn, lbl_ext1Collumn, lbl_ext2Collumn, lbl_ext3Collumn, lbl_ext4Collumn, lbl_ext5Collumn, lbl_commentCollumn}
            For Each lbl As Label In collumnsTextLabels
                lbl.Text = String.Empty
            Next

            ' Checking a radio button clears its siblings in the same container, so setting these
            ' picks the starting option of each radio group. Setting Checked also raises the
            ' CheckedChanged handlers below.
            Dim radioButtonsForReset() As RadioButton = {r_activeSheet, r_barcodeSetEmptyIfEmpty, r_groupSetIfEmpty, r_groupAddToBaseIfNew, r_groupSet, r_priceFromColumn}
            For Each rad In radioButtonsForReset
                rad.Checked = True
            Next

            ' Each "next if empty" box and the rounding and old-price boxes start unchecked and
            ' disabled; num_match1_ValueChanged re-enables a "next if empty" box once its column
            ' number is above 0.
            Dim checkBoxesForDisabled() As CheckBox = {chk_inPriceNextIfEmpty, chk_countNextIfEmpty, chk_PriceNextIfEmpty, chk_commentNextIfEmpty, chk_price1NextIfEmpty, chk_price2NextIfEmpty, chk_price3NextIfEmpty, chk_priceCNextIfEmpty, chk_ext1NextIfEmpty, chk_ext2NextIfEmpty, chk_ext3NextIfEmpty, chk_ext4NextIfEmpty, chk_ext5NextIfEmpty, chk_roundPrice, chk_forOldGoodsUseOldPrice}
            For Each chk As CheckBox In checkBoxesForDisabled
                chk.Checked = False
                chk.Enabled = False
            Next

            Dim groupsForActive() As GroupBox = {g_barcodeIfEmpty, g_groupIfEmty, g_groupIfNew, g_sheetWithData, g_collumns}
            For Each gr In groupsForActive
                gr.Enabled = False
            Next

            lbl_groupSetIfEmpty.Enabled = r_groupSetIfEmpty.Checked
            lbl_groupSetIfNew.Enabled = r_groupSetIfNew.Checked

            ' -1 marks that no category has been chosen; checkForm rejects -1 for whichever
            ' category option is in use, and lbl_groupSet_LinkClicked writes -1 back when the
            ' picker returns no category.
            sGroupSet = -1
            sGroupSetIfEmpty = -1
            sGroupSetIfNew = -1

            Dim groupLabels() As Label = {lbl_groupSet, lbl_groupSetIfEmpty, lbl_groupSetIfNew}
            For Each lab As Label In groupLabels
                lab.Text = "Выбрать"
            Next

            Dim numerics() As NumericUpDown = {num_match1, num_match2, num_match3, num_match4, num_barcode, num_count, num_group, num_inPrice, num_name, num_price, num_comment, num_ext1, num_ext2, num_ext3, num_ext4, num_ext5, num_price1, num_price2, num_price3, num_priceC, num_roundPriceTo}
            For Each num As NumericUpDown In numerics
                ' 0 means the column is not used: checkForm treats num_group = 0 as missing, and
                ' num_match1_ValueChanged disables the matching "next if empty" box for 0.
                num.Value = 0
            Next

            num_priceCoef.Value = 1

            ' Dependent inputs follow their radio or checkbox: the sheet list applies only to a
            ' selected sheet, the group column only when the group comes from a column, and the
            ' price column or coefficient depends on the chosen price source.
            cmo_dataSheet.Enabled = r_selectedSheet.Checked

            num_group.Enabled = r_groupFromCollumn.Checked
            num_price.Enabled = r_priceFromColumn.Checked
            num_priceCoef.Enabled = r_priceFromInPrice.Checked
            num_roundPriceTo.Enabled = chk_roundPrice.Checked

            ' Later, num_match1_ValueChanged also sets this box from num_price being above 0.
            chk_PriceNextIfEmpty.Enabled = r_priceFromColumn.Checked

            Me.BackColor = design.backColor

            Dim extLabels() As Label = {lbl_ext1, lbl_ext2, lbl_ext3, lbl_ext4, lbl_ext5}
            Dim extBars() As NumericUpDown = {num_ext1, num_ext2, num_ext3, num_ext4, num_ext5}
            Dim collumnLabels() As Label = {lbl_ext1Collumn, lbl_ext2Collumn, lbl_ext3Collumn, lbl_ext4Collumn, lbl_ext5Collumn}
            Dim extChkNext() As CheckBox = {chk_ext1NextIfEmpty, chk_ext2NextIfEmpty, chk_ext3NextIfEmpty, chk_ext4NextIfEmpty, chk_ext5NextIfEmpty}

            ' Each of the five extension columns shows its configured name, and its label, number
            ' box and column label are usable only when goodsProperty reports that column switched
            ' on.
            For i = 1 To 5
                extLabels(i - 1).Text = goodsProperty.ExtCollumnName(i)
                Dim isOn As Boolean = goodsProperty.ExtCollumnIsOn(i)
                extLabels(i - 1).Enabled = isOn
                extBars(i - 1).Enabled = isOn
                collumnLabels(i - 1).Enabled = isOn
            Next

            loadTemplates()
            ' The old-price option was disabled with the other checkboxes above and is made usable
            ' again here.
            chk_forOldGoodsUseOldPrice.Checked = False
            chk_forOldGoodsUseOldPrice.Enabled = True

            ' In home work mode new categories cannot be added to the base, so the option to
            ' assign a chosen category to new names is forced instead; this runs after the radio
            ' reset, so it overrides that reset.
            If CyvaZa.main.workMode = workModes.home Then
                r_groupAddToBaseIfNew.Enabled = False
                r_groupAddToBaseIfNew.Checked = False
                r_groupSetIfNew.Checked = True
            Else
                r_groupAddToBaseIfNew.Enabled = True
            End If
        Catch ex As Exception
            frm_errorMsg.[error](("Ошибка загрузки формы для загрузки накладной из документа"), ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Barcode fallback settings apply only when a barcode column is picked, so they follow
    ''' num_barcode being above 0.
    ''' </summary>
    Private Sub hideBarcodeGroup() Handles num_barcode.ValueChanged
        g_barcodeIfEmpty.Enabled = num_barcode.Value > 0
    End Sub

    ''' <summary>
    ''' Taking the group from a column and setting a fixed category are alternatives: the column
    ''' option enables the empty and new-name fallbacks and the column number, and disables the
    ''' fixed-category link.
    ''' </summary>
    Private Sub r_groupFromCollumn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r_groupFromCollumn.CheckedChanged
        Dim enable As Boolean = r_groupFromCollumn.Checked

        g_groupIfEmty.Enabled = enable
        g_groupIfNew.Enabled = enable
        num_group.Enabled = enable
        lbl_groupSet.Enabled = Not enable

    End Sub

    Private Sub r_groupSetIfEmpty_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r_groupSetIfEmpty.CheckedChanged
        lbl_groupSetIfEmpty.Enabled = r_groupSetIfEmpty.Checked
    End Sub

    Private Sub r_groupSetIfNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles r_groupSetIfNew.CheckedChanged
        lbl_groupSetIfNew.Enabled = r_groupSetIfNew.Checked
    End Sub

    ''' <summary>
    ''' Checks inputs in order and stops at the first problem, focusing the offending control and
    ''' showing a warning tip beside it; it returns True only when all pass. The order is: a path of
    ''' at least 5 characters that exists, a sheet when a specific sheet is chosen, a group column
    ''' number when groups come from a column, then each chosen category id.
    ''' </summary>
    Private Function checkForm() As Boolean
        If tempExcelFilePath.Length < 5 Then
            txt_pathToExcelFile.Focus()
            showTip(("Короткий путь к файлу"), ("Путь к файлу слишком короткий, выберите другой файл."), txt_pathToExcelFile, ToolTipIcon.Warning, False, TipPosition.bottom)
            Return False
        End If

        If Not IO.File.Exists(tempExcelFilePath) Then
            txt_pathToExcelFile.Focus()
            showTip(("Неверный путь к файлу"), ("Указанный файл не найден. Укажите правильный путь к файлу."), txt_pathToExcelFile, ToolTipIcon.Warning, False, TipPosition.bottom)
            Return False
        End If

        'check data sheet
        If r_selectedSheet.Checked And cmo_dataSheet.SelectedIndex = -1 Then
            cmo_dataSheet.Focus()
            showTip(("Необходимо выбрать лист"), ("Выберите лист, с которого необходимо загрузить данные в накладную."), cmo_dataSheet, ToolTipIcon.Warning, False, TipPosition.bottom)
            Return False
        End If

        'check groups
        If r_groupFromCollumn.Checked And num_group.Value = 0 Then
            num_group.Focus()
            showTip(("Не указан столбец для категории"), ("Вы указали, что категория должна быть загружена из столбца, но не указали его номер." & vbNewLine & "Укажите номер столбца или измените параметр для категории."), num_group, ToolTipIcon.Warning, False, TipPosition.bottom)
            Return False
        End If

        ' A fixed category must be chosen and must not be of the certificates goods type; the same
        ' two checks repeat below for the empty-value and new-name fallbacks, but only when groups
        ' come from a column.
        If r_groupSet.Checked Then
            If sGroupSet = -1 Then
                lbl_groupSet.Focus()
                showTip(("Выберите категорию"), ("Вы указали, что товарам необходимо присвоить категорию, но не указали ее."), lbl_groupSet, ToolTipIcon.Warning, False, TipPosition.bottom)
                Return False
            End If

            ' The id is looked up with First among all groups, so it must be present in
            ' getGroupsList.
            If goodsAndCategories.groups.getGroupsList().Where(Function(x) x.id = sGroupSet).First().goodsType = goodsAndCategories.goodsTypes.certificates Then
                showTip(("Нельзя загружать в эту категорию"), "Это категория содержит товары с типом ""Подарочный сертификат"" и в нее нельзя добавлять другие товары из документа", lbl_groupSet, ToolTipIcon.Warning, False, TipPosition.bottom)
                Return False
            End If
        End If

        If r_groupFromCollumn.Checked Then
            If r_groupSetIfEmpty.Checked Then
                If sGroupSetIfEmpty = -1 Then
                    lbl_groupSetIfEmpty.Focus()
                    showTip(("Выберите категорию"), ("Вы указали, что нужно присваивать категорию товарам, если в документе пустое значение, но не выбрали категорию."), lbl_groupSetIfEmpty, ToolTipIcon.Warning, False, TipPosition.bottom)
                    Return False
                End If
                If goodsAndCategories.groups.getGroupsList().Where(Function(x) x.id = sGroupSetIfEmpty).First().goodsType = goodsAndCategories.goodsTypes.certificates Then
                    showTip(("Нельзя загружать в эту категорию"), "Это категория содержит товары с типом ""Подарочный сертификат"" и в нее нельзя добавлять другие товары из документа", lbl_groupSetIfEmpty, ToolTipIcon.Warning, False, TipPosition.bottom)
                    Return False
                End If
            End If

            If r_groupSetIfNew.Checked Then
                If sGroupSetIfNew = -1 Then
                    lbl_groupSetIfNew.Focus()
                    showTip(("Выберите категорию"), ("Вы указали, что нужно присваивать категорию товарам, если в документе найдено название категории, которого еще нет в базе, но не указали категорию."), lbl_groupSetIfNew, ToolTipIcon.Warning, False, TipPosition.bottom)
                    Return False
                End If
                If goodsAndCategories.groups.getGroupsList().Where(Function(x) x.id = sGroupSetIfNew).First().goodsType = goodsAndCategories.goodsTypes.certificates Then
                    showTip(("Нельзя загружать в эту категорию"), "Это категория содержит товары с типом ""Подарочный сертификат"" и в нее нельзя добавлять другие товары из документа", lbl_groupSetIfNew, ToolTipIcon.Warning, False, TipPosition.bottom)
                    Return False
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' The form stays open when validation fails so the user can correct the highlighted field;
    ''' after loadDataFromDocument the form closes.
    ''' </summary>
    Private Sub cmd_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_save.Click
        If checkForm() Then
            loadDataFromDocument()
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Shared by the three category links. A cancelled picker keeps the previous choice; otherwise
    ''' the link text and id are set together, using -1 and the default text when no category is
    ''' returned.
    ''' </summary>
    Private Sub lbl_groupSet_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbl_groupSet.LinkClicked, lbl_groupSetIfEmpty.LinkClicked, lbl_groupSetIfNew.LinkClicked
        Try
            frm_CategorySelect.ShowDialog()
            If frm_CategorySelect.Canceled Then Exit Sub

            Dim l As System.Windows.Forms.Label = CType(sender, System.Windows.Forms.Label)
            Dim categoryId As Integer = -1

            If frm_CategorySelect.SelectCategoryId = -1 Then
                l.Text = "Выбрать"
            Else
                categoryId = frm_CategorySelect.SelectCategoryId
                l.Text = Collections.goodGroupName(categoryId)
            End If

            ' The target field is chosen by the sender's control name, so a renamed link leaves
            ' its id unchanged without any error.
            Select Case l.Name
                Case "lbl_groupSet"
                    sGroupSet = categoryId
                Case "lbl_groupSetIfEmpty"
                    sGroupSetIfEmpty = categoryId
                Case "lbl_groupSetIfNew"
                    sGroupSetIfNew = categoryId

            End Select
        Catch ex As Exception
            Dim msg As String = "Ошибка при изменении категории"
            frm_errorMsg.[error](msg, ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' One handler serves every column number box, listening to KeyUp as well as ValueChanged. It
    ''' refreshes the paired column label and enables the paired "next if empty" box from the
    ''' sender's value.
    ''' </summary>
    Private Sub num_match1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles num_match1.ValueChanged, num_match2.ValueChanged, num_match2.KeyUp, num_match1.KeyUp, num_match3.KeyUp, num_match3.ValueChanged, num_group.ValueChanged, num_group.KeyUp, num_inPrice.ValueChanged, num_inPrice.KeyUp, num_barcode.KeyUp, num_barcode.ValueChanged, num_count.KeyUp, num_count.ValueChanged, num_name.KeyUp, num_name.ValueChanged, num_price.KeyUp, num_price.ValueChanged, num_ext1.KeyUp, num_ext2.KeyUp, num_ext3.KeyUp, num_ext4.KeyUp, num_ext5.KeyUp, num_ext1.ValueChanged, num_ext2.ValueChanged, num_ext3.ValueChanged, num_ext4.ValueChanged, num_ext5.ValueChanged, num_price1.KeyUp, num_price2.KeyUp, num_price3.KeyUp, num_priceC.KeyUp, num_price1.ValueChanged, num_price2.ValueChanged, num_price3.ValueChanged, num_priceC.ValueChanged, num_comment.KeyUp, num_comment.ValueChanged, num_match4.ValueChanged, num_match4.KeyUp
        Dim labels() As System.Windows.Forms.Label = {lbl_nameCollumn, lbl_barcodeCollumn, lbl_groupCollumn, lbl_inPriceCollumn, lbl_countCollumn, lbl_match1column, lbl_match2column, lbl_match3column, lbl_match4column, lbl_priceCollumn, lbl_ext1Collumn, lbl_ext2Collumn, lbl_ext3Collumn, lbl_ext4Collumn, lbl_ext5Collumn, lbl_price1Collumn, lbl_price2Collumn, lbl_price3Collumn, lbl_priceCCollumn, lbl_commentCollumn}
        For Each l In labels
            ' Labels are paired to the sender by name. The text after "num_" (from character 5)
            ' becomes the pattern "lbl_<rest>[Cc]ol*", so num_ext1 gives "lbl_ext1[Cc]ol*". Renaming a control
            ' breaks this pairing silently.
            If l.Name Like "lbl_" & Mid(DirectCast(sender, System.Windows.Forms.NumericUpDown).Name, 5) & "[Cc]ol*" Then
                ' Worked example: num_price matches only lbl_priceCollumn. lbl_priceCCollumn fails
                ' because the pattern needs "ol" right after the C, and lbl_price1Collumn fails at
                ' the digit.
                l.Text = Funcs.Num2ABC(CInt(DirectCast(sender, System.Windows.Forms.NumericUpDown).Value))
            End If
        Next
        Dim chek() As System.Windows.Forms.CheckBox = {chk_countNextIfEmpty, chk_inPriceNextIfEmpty, chk_PriceNextIfEmpty, chk_commentNextIfEmpty, chk_ext1NextIfEmpty, chk_ext2NextIfEmpty, chk_ext3NextIfEmpty, chk_ext4NextIfEmpty, chk_ext5NextIfEmpty, chk_price1NextIfEmpty, chk_price2NextIfEmpty, chk_price3NextIfEmpty, chk_priceCNextIfEmpty}
        For Each l In chek
            ' Names are compared in lower case, so num_price pairs with chk_PriceNextIfEmpty
            ' despite the capital P. Boxes with no such checkbox, such as num_name, num_barcode,
            ' num_group and the match boxes, match nothing here.
            If LCase(l.Name) Like LCase("chk_" & Mid(DirectCast(sender, System.Windows.Forms.NumericUpDown).Name, 5) & "NextIfEmpty") Then
                l.Enabled = DirectCast(sender, System.Windows.Forms.NumericUpDown).Value > 0
            End If
        Next
    End Sub


    ''' <summary>
    ''' Lists every XML file in templatesPath by base name; saveTemplate and deleteTempate rebuild
    ''' the full path from the combo text and the same folder, so listed names and file names stay
    ''' in step.
    ''' </summary>
    Private Sub loadTemplates()
        cmo_template.Items.Clear()
        For Each s As String In System.IO.Directory.GetFiles(templatesPath, "*.xml")
            cmo_template.Items.Add(IO.Path.GetFileNameWithoutExtension(s))
        Next
    End Sub

    ''' <summary>
    ''' Writes the current settings to templatesPath\&lt;name&gt;.xml, one key per control under the
    ''' "Main" section, keyed by control Name. Radio and checkbox states are stored as True/False
    ''' text, numbers as their values, combos as SelectedIndex, plus the three category ids.
    ''' </summary>
    Private Sub saveTemplate()
        Try
            If txt_pathToExcelFile.TextLength = 0 Then
                MsgBox("Перед сохранением шаблона должен быть выбран документ.")
                Exit Sub
            End If

            If Directory.Exists(templatesPath) = False Then Directory.CreateDirectory(templatesPath)
            Dim templateName As String = "Новый шаблон"

            If cmo_template.Text.Length > 0 Then templateName = cmo_template.Text
            ' InputBox returns an empty string when cancelled, so cancelling and clearing the name
            ' both end at the length check below.
            templateName = InputBox("Введите название шаблона", , templateName)

            If templateName.Length = 0 Then MsgBox("Слишком короткое название шаблона") : Exit Sub

            Dim templatePath As String = templatesPath & "\" & templateName & ".xml"

            ' An existing template is overwritten only after the user answers Yes.
            If File.Exists(templatePath) Then
                Dim rez As MsgBoxResult = MsgBox("Шаблон с таким именем существует, перезаписать?", MsgBoxStyle.YesNo)
                If rez <> MsgBoxResult.Yes Then Exit Sub
            End If

            Dim radios() As System.Windows.Forms.RadioButton = {r_activeSheet, r_selectedSheet, r_barcodeAutoGenerate, r_barcodeNextIfEmpty, r_barcodeSetEmptyIfEmpty, r_groupAddToBaseIfNew, r_groupFromCollumn, r_groupNextIfEmpty, r_groupSet, r_groupSetIfEmpty, r_groupSetIfNew, r_priceFromColumn, r_priceFromInPrice}
            For Each r As RadioButton In radios
                setSetup("Main", r.Name, r.Checked.ToString, templatePath, False)
            Next

            Dim numerics() As System.Windows.Forms.NumericUpDown = {num_barcode, num_count, num_name, num_match1, num_match2, num_match3, num_match4, num_group, num_inPrice, num_price, num_priceCoef, num_comment, num_ext1, num_ext2, num_ext3, num_ext4, num_ext5, num_price1, num_price2, num_price3, num_priceC, num_roundPriceTo}
            For Each num As NumericUpDown In numerics
                setSetup("Main", num.Name, num.Value.ToString, templatePath, False)
            Next

            Dim chekbox() As System.Windows.Forms.CheckBox = {chk_countNextIfEmpty, chk_inPriceNextIfEmpty, chk_PriceNextIfEmpty, chk_ext1NextIfEmpty, chk_ext2NextIfEmpty, chk_ext3NextIfEmpty, chk_ext4NextIfEmpty, chk_ext5NextIfEmpty, chk_price1NextIfEmpty, chk_price2NextIfEmpty, chk_price3NextIfEmpty, chk_priceCNextIfEmpty, chk_commentNextIfEmpty, chk_roundPrice, chk_forOldGoodsUseOldPrice}
            For Each chk In chekbox
                setSetup("Main", chk.Name, chk.Checked.ToString, templatePath, False)
            Next

            Dim combos() As ComboBox = {cmo_match1, cmo_match2, cmo_match3, cmo_match4}
            ' Combos are saved as indexes, whose meaning depends on which extension columns were
            ' switched on when the list was built in Load.
            For Each c In combos
                setSetup("Main", c.Name, c.SelectedIndex.ToString, templatePath, False)
            Next

            setSetup("Main", "sGroupSet", sGroupSet.ToString, templatePath, False)
            setSetup("Main", "sGroupSetIfEmpty", sGroupSetIfEmpty.ToString, templatePath, False)
            setSetup("Main", "sGroupSetIfNew", sGroupSetIfNew.ToString, templatePath, False)


            ' Refreshes the list so a newly created template appears in cmo_template.
            loadTemplates()
        Catch ex As Exception
            frm_errorMsg.[error](("Ошибка сохранения шаблона для загрузки накладной из документа"), ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to saveTemplate.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        saveTemplate()
    End Sub

    ''' <summary>
    ''' Deletes the template named by the combo text after confirmation, then refreshes the list;
    ''' File.Delete does not throw for an absent file, so a typed name with no file only refreshes
    ''' the list.
    ''' </summary>
    Private Sub deleteTempate()
        Try
            If cmo_template.Text.Length = 0 Then MsgBox("Не выбран шаблон") : Exit Sub


            Dim rez As MsgBoxResult = MsgBox("Удалить шаблон?", MsgBoxStyle.YesNo)
            If rez <> MsgBoxResult.Yes Then Exit Sub

            File.Delete(templatesPath & "\" & cmo_template.Text & ".xml")

            loadTemplates()
        Catch ex As Exception
            frm_errorMsg.[error](("Ошибка удаления шаблона для загрузки накладной из документа"), ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to deleteTempate.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        deleteTempate()
    End Sub
End Class
End Namespace
