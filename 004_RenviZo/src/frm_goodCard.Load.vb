' Validates the goods card before saving, stores its alcohol details, and fills the card when it
' opens. The Load handler resets the controls, applies localisation, price settings and
' extra-column settings, then splits on _goodId. A value of -1 means a new good: the handler
' checks remote control and add rights and preselects a category. Any other value means an
' existing good: it checks edit rights, then loadGoodInfo fills the fields and, for alcohol, beer
' and tobacco, calls loadAlcoholParametrs. selectedCategoryId and selectedGoodType are set while
' loading and later read by checkParametrs. loadAlcoholCategories has to fill the type combo
' before loadAlcoholParametrs searches it.
Imports System.Text.RegularExpressions
Imports RenviZo.CyvaZa

Namespace RenviZo
Partial Public Class frm_goodCard
    Inherits Form

#Region "СОХРАНЕНИЕ ДАННЫХ"

    ''' <summary>
    ''' Checks run in a fixed order: name, category, numeric fields, set contents, then
    ''' type-specific rules. The first failure moves focus or switches tab, shows a tip or message
    ''' box, and returns False, so only one problem is reported per attempt.
    ''' </summary>
    Private Function checkParametrs() As Boolean

        ' TextLength counts every character, spaces included, so "AB" fails and "ABC" passes.
        If txt_name.TextLength < 3 Then
            txt_name.Select()
            txt_name.SelectAll()
            showTip("Внимание!", "Наименование товара должно содержать не менее 3-х символов", txt_name, ToolTipIcon.Error, False, TipPosition.bottom)
            Return False
        End If

        ' -1 means no category has been chosen. cmdSelectGroup is called after the message, but
        ' the function still returns False, so the user has to save again.
        If selectedCategoryId = -1 Then
            MessageBox.Show("Необходимо указать категорию товара", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cmdSelectGroup()
            Return False
        End If

        ' The certificate checks below convert txt_certPrice and txt_certNominal with CDec, which
        ' throws on non-numeric text, so this numeric check has to run first.
        If Not checkNumericFields(New TextBox() _
                                  {txt_price,
                                   txt_price1,
                                   txt_price2,
                                   txt_price3,
                                   txt_price4,
                                   txt_price5,
                                   txt_priceC,
                                   txt_stock,
                                   txt_minimumStock,
                                   txt_certPrice,
                                   txt_certNominal}, True) Then Return False

        ' Only visible rows are counted, so a set whose rows are all hidden counts as empty.
        Dim goodsInSet = 0
        For Each row As DataGridViewRow In dg_goodsInSet.Rows
            If row.Visible = True Then goodsInSet += 1
        Next
        ' Index 0 is the first status added in Load, the "not a set" option; every other status
        ' needs at least one good in the set.
        If cmo_setStatus.SelectedIndex > 0 And goodsInSet = 0 Then
            tab_goodParamets.SelectedTab = page_goodSet
            showTip("Внимание!", "Вы указали, что товар является комплектом, но не добавили товары в набор." & vbCrLf &
                    "Установите статус товара 'Не комплект' или добавьте товары в состав набора.", cmo_setStatus, ToolTipIcon.Error, False, TipPosition.bottom)
            Return False
        End If

        ' Good types not listed here get no extra checks and pass.
        Select Case selectedGoodType
            Case GoodTypes.alcohol,
                 GoodTypes.beer,
                 GoodTypes.tobacco
                If cmo_alcoholType.SelectedIndex = -1 Then
                    MessageBox.Show("Необходимо выбрать тип алкогольной продукции", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    tab_goodParamets.SelectedTab = page_alcohol
                    Return False
                Else
                    ' Type 6 (strong alcohol) needs only the product type. Alcohol and beer also need a non-zero
                    ' volume.
                    If selectedGoodType <> GoodTypes.tobacco Then
                        ' A Decimal compared with Nothing is compared with 0, so both tests reject
                        ' a zero volume; tobacco skips this check.
                        If num_alcoholSize.Value = Nothing OrElse
                            num_alcoholSize.Value = 0 Then
                            MessageBox.Show("Необходимо указать объем алкогольной продукции", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            tab_goodParamets.SelectedTab = page_alcohol
                            Return False
                        End If
                    End If
                End If
            Case GoodTypes.certificate
                ' CDec follows the current culture, so text such as "0.00" converts to 0 and is
                ' rejected.
                If CDec(txt_certPrice.Text) = 0 Then
                    showTip("Внимание!", "Цена сертификата не может быть равна нулю!", txt_certPrice, ToolTipIcon.Error, False, TipPosition.bottom)
                    Return False
                End If
                If CDec(txt_certNominal.Text) = 0 Then
                    showTip("Внимание!", "Номинал сертификата не может быть равна нулю!", txt_certNominal, ToolTipIcon.Error, False, TipPosition.bottom)
                    Return False
                End If
                ' Three checks run in turn: valid barcode format, the configured certificate
                ' prefix, then uniqueness against the database.
                If Not barcodes.isCorrectBarcode(txt_barcode.Text) Then
                    showTip("Внимание!", "Штрих-код сертификата должен иметь корректный формат", txt_barcode, ToolTipIcon.Info, False, TipPosition.bottom)
                    Return False
                ElseIf Not txt_barcode.Text.StartsWith(devices.barcodeScaner.certificatesPrefix) Then
                    showTip("Внимание!", "Штрих-код сертификата должен начинаться с префикса " & devices.barcodeScaner.certificatesPrefix, txt_barcode, ToolTipIcon.Info, False, TipPosition.bottom)
                    Return False
                Else
                    ' Counts non-deleted goods that have a certificate row and share this barcode,
                    ' leaving out the good being edited. For a new good _goodId is -1, so no good
                    ' is left out.
                    Dim i = SQLSelect("SELECT * FROM certificates as c, goods as g " &
                                      "WHERE c.good_id=g.id AND g.is_deleted=0 AND " &
                                      "g.id<>" & _goodId & " AND " &
                                      "g.barcode='" & TextSQL(txt_barcode.Text) & "'").Tables(0).Rows.Count
                    If i > 0 Then
                        showTip("Внимание!", "Сертификат или товар с таким штрих-кодом уже есть в каталоге." & vbCrLf &
                                " Необходимо указать другой штрих-код.", txt_barcode, ToolTipIcon.Error, False, TipPosition.bottom)
                        Return False
                    End If
                End If
        End Select

        Return True

    End Function

    ''' <summary>
    ''' Upserts the alcohol_goods row for goodId. The product code is the number in parentheses at
    ''' the start of the combo text, and the size comes from num_alcoholSize. Exceptions are logged
    ''' and reported through sendError and are not rethrown, so the caller carries on.
    ''' </summary>
    Private Sub setAlcoholParaments(ByVal goodId As Integer)
        Try
            Dim m1 = Regex.Match(cmo_alcoholType.Text, "^\(\d+\)")
            ' Both parentheses are removed and the rest is converted on assignment to Integer,
            ' e.g. "(012) ..." matches "(012)" and gives 12.
            Dim alcoholCode As Integer = Replace(Replace(m1.ToString, ")", String.Empty), "(", String.Empty)

            Dim size = num_alcoholSize.Value

            ' Counting first and then choosing INSERT or UPDATE keeps a single alcohol_goods row
            ' per good_id.
            Dim g As Integer = SQLSelect("SELECT COUNT(id) FROM alcohol_goods WHERE good_id=" & goodId).Tables(0).Rows(0).Item(0)
            If g = 0 Then
                SQLInsertUpdate("INSERT INTO alcohol_goods (good_id, size, code) " &
                                "VALUES (" & goodId & ", " & SummSQL(size.ToString) & ", " & alcoholCode & ")", True)
            Else
                SQLInsertUpdate("UPDATE alcohol_goods SET " &
                                "size=" & SummSQL(size.ToString) & ", " &
                                "code=" & alcoholCode & " " &
                                "WHERE good_id=" & goodId, True)
            End If
        Catch ex As Exception
            Nlogger.Error(ex)
            sendError(ex, "Ошибка сохранения алкогольных параметров товара")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Fills the card every time the form loads: shared defaults first, then the new-good or
    ''' existing-good branch, and finally read-only mode. Any exception is shown through
    ''' frm_errorMsg.
    ''' </summary>
    Private Sub frm_good_card_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Nlogger.Debug(_goodId)

            Me.BackColor = design.backColor

            panel_nonGroup.Height = 250

            Debug.WriteLine("кат: " & selectedCategoryId)

            panel_minPrice.Visible = False

            locate.translateForm(Me, Nothing)
            formsDesign.setButtonStyle(cmd_save, cmd_cancel, New Button() {cmd_category},
                                       New Button() {cmd_addImge, cmd_addToSet, cmd_deleteFromSet, cmd_deleteImage, cmd_discountInSet, cmd_editInSet, cmd_imageLeft, cmd_imageRigth})
            miRandomBarcode.Text = locate.getStr(locate.strs.случайныйШтрихкод)
            miWeightBarcode.Text = locate.getStr(locate.strs.штрихкодДляВесовыхТоваров)

            tab_goodParamets.SelectedIndex = 0

            cmo_setStatus.Items.Clear()
            ' The item order is relied on elsewhere: checkParametrs treats any index above 0 as a
            ' set, and index 2 makes the price fields read-only here and in loadGoodInfo. The
            ' fourth item is added separately as a literal string.
            cmo_setStatus.Items.AddRange({locate.getStr(locate.strs.продаватьИсписыватьЭтотТоварНеКомплект),
                                          locate.getStr(locate.strs.продаватьЭтотТоварАсписыватьИзКомплекта),
                                          locate.getStr(locate.strs.продаватьИсписыватьТоварыИзКомплекта)})
            cmo_setStatus.Items.Add("Ассортимент (при продаже предлагать варианты)")

            cmd_save.Text = locate.getStr(locate.strs.добавить)

            For Each ctrl In New TextBox() {txt_name, txt_barcode, txt_ext1, txt_ext2,
                             txt_ext3, txt_ext4, txt_ext5, txt_comment}
                ctrl.Clear()
            Next

            ' Each price box starts at zero formatted "N2", i.e. two decimals with the culture's
            ' separators, such as "0.00".
            For Each item In New TextBox() {txt_price, txt_price1, txt_price2, txt_price3, txt_priceC, txt_price4, txt_price5}
                item.Text = CDec(0).ToString("N2")
            Next

            txt_name.Select()
            txt_name.SelectAll()
            txt_stock.Text = 0
            txt_stock.Enabled = True
            txt_minimumStock.Clear()

            ' Each extra price panel is shown only when that price level is switched on in
            ' goodsProperty; the names come from the same settings.
            p_price1.Visible = goodsProperty.PriceIsOn(1)
            p_price2.Visible = goodsProperty.PriceIsOn(2)
            p_price3.Visible = goodsProperty.PriceIsOn(3)
            p_price4.Visible = goodsProperty.PriceIsOn(4)
            p_price5.Visible = goodsProperty.PriceIsOn(5)
            p_priceC.Visible = goodsProperty.PriceCIsOn

            lbl_price1.Text = goodsProperty.PriceName(1)
            lbl_price2.Text = goodsProperty.PriceName(2)
            lbl_price3.Text = goodsProperty.PriceName(3)
            lbl_price4.Text = goodsProperty.PriceName(4)
            lbl_price5.Text = goodsProperty.PriceName(5)

            reCalcGoodsInSet()

            ' The alcohol tab starts hidden for every good.
            tab_goodParamets.TabPages.Remove(page_alcohol)

            ' Panels and their labels are matched by a name ending in the column number, 1 to 5. A
            ' panel is enabled when that column is on, and its labels show the column's configured
            ' name.
            For extN = 1 To 5
                Dim extPanels = From ctrl In group_extColumns.Controls.OfType(Of Panel)() Where ctrl.Name.EndsWith(extN)
                For Each panel In extPanels
                    panel.Enabled = goodsProperty.ExtCollumnIsOn(extN)
                    For Each item In From lbl In panel.Controls.OfType(Of Label)() Where lbl.Name.EndsWith(extN)
                        item.Text = goodsProperty.ExtCollumnName(extN)
                    Next
                Next
            Next

            ' Per-good state (image index, good type, picture, image array, set rows) is cleared
            ' before branching, so a good loaded earlier leaves nothing behind.
            currentImageNum = Nothing
            selectedGoodType = -1
            goodPicture.Image = Nothing
            ReDim imagesArray(0)
            dg_goodsInSet.Rows.Clear()
            panel_lastInPrice.Visible = False

            ' The alcohol type combo is filled here. loadGoodInfo runs later and selects an item
            ' from this list through loadAlcoholParametrs.
            loadAlcoholCategories()

            num_alcoholSize.Value = 0

            ' -1 marks a new good; any other id is loaded from the database.
            If _goodId = -1 Then
                ' In home mode a new good can only be added when the selected point allows remote
                ' control. Otherwise the form closes, and Exit Sub stops the rest of the setup.
                If CyvaZa.main.workMode = workModes.home Then
                    If Not Main.selectedPoint.remoteControl Then
                        MessageBox.Show("В выбранной торговой точке отключено удаленное управление. Добавление нового товара недопустимо.", "TELLAVEL.Market - новый товар", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Close()
                        Exit Sub
                    End If
                End If

                ' If the access check returns the cancel id, the form closes. In this branch the
                ' result is not stored in _authUserId.
                If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.goods_add, _authUserId, False) = defs.authUserId_cancel Then
                    Close()
                    Exit Sub
                End If

                cmo_setStatus.SelectedIndex = 0

                ' When a category was passed in, its name and good type are applied and the form
                ' is adjusted for that group.
                If selectedCategoryId = -1 Then
                    cmd_category.Text = locate.getStr(locate.strs.выберите)
                Else
                    Dim g = SQLSelect("SELECT id, name, goods_type FROM goodsCategories WHERE id=" & selectedCategoryId).Tables(0)
                    cmd_category.Text = Collections.goodGroupName(selectedCategoryId)
                    selectedGoodType = g.Rows(0).Item(2)
                    correctFormForGroup()
                End If

                ' When exactly one non-deleted category exists, it is selected automatically and
                ' replaces any category chosen just above.
                Dim c = SQLSelect("SELECT id, name, goods_type FROM goodsCategories WHERE is_deleted = 0").Tables(0)
                If c.Rows.Count = 1 Then
                    selectedCategoryId = CType(c.Rows(0).Item(0), Integer)
                    Dim name = c.Rows(0).Item(1).ToString
                    cmd_category.Text = name
                    selectedGoodType = CType(c.Rows(0).Item(2), Integer)
                    correctFormForGroup()
                End If

                If CyvaZa.main.workMode = workModes.home Then
                    ' A good created from a waybill in home mode loses the set and image tabs, and
                    ' its stock and comment become read-only.
                    If fromWaybill Then
                        tab_goodParamets.TabPages.Remove(page_goodSet)
                        tab_goodParamets.TabPages.Remove(page_images)
                        txt_stock.ReadOnly = True
                        txt_comment.ReadOnly = True
                    End If
                End If

                ' The incoming text fills the barcode field if it is a valid barcode; otherwise it
                ' fills the name field.
                If barcodes.isCorrectBarcode(newNameOrBarcode) Then
                    txt_barcode.Text = newNameOrBarcode
                Else
                    txt_name.Text = newNameOrBarcode
                End If

                cmd_save.Text = locate.getStr(locate.strs.добавить)
            Else
                ' The id returned here is kept and used for every rule-level comparison further
                ' down.
                _authUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.goods_edit, _authUserId, False)

                If _authUserId = defs.authUserId_cancel Then
                    Close()
                    Exit Sub
                End If

                Debug.WriteLine("userAuthID:" & _authUserId & " | " & _
                                "userRuleAccess:" & _
                                frm_usersRules.getUserRuleAccess(_authUserId) & " | " & _
                                "needRule: " & _
                                 frm_usersRules.getLevel(frm_usersRules.actions.goods_show_in_price))

                ' loadGoodInfo sets selectedCategoryId, selectedGoodType and cmo_setStatus, which
                ' correctFormForGroup and the status checks below depend on.
                loadGoodInfo()

                correctFormForGroup()
                calcCountOfGood()

                cmd_save.Text = locate.getStr(locate.strs.сохранить)

                ' The last purchase price is shown only when the user's rule level is at least the
                ' level needed to show in-prices.
                panel_lastInPrice.Visible =
                    (frm_usersRules.getUserRuleAccess(_authUserId) >= frm_usersRules.getLevel(frm_usersRules.actions.goods_show_in_price))

                ' The ReadOnly value for txt_stock set here replaces the one loadGoodInfo set. In
                ' home mode stock is always locked. Elsewhere it is editable only with the
                ' stock-edit level and status 0.
                If CyvaZa.main.workMode = workModes.home Then
                    page_goodSet.Enabled = False
                    txt_stock.ReadOnly = True
                Else
                    txt_stock.ReadOnly = (frm_usersRules.getUserRuleAccess(_authUserId) < frm_usersRules.getLevel(frm_usersRules.actions.goodCard_editStock))
                    If cmo_setStatus.SelectedIndex <> 0 Then
                        txt_stock.ReadOnly = True
                    End If
                End If

                ' Status 2 locks all seven price boxes whatever the user's rights; any other
                ' status locks them only when the user is below the price-edit level.
                Dim goodPriceIsReadOnly = (frm_usersRules.getUserRuleAccess(_authUserId) < frm_usersRules.getLevel(frm_usersRules.actions.goodCard_editPrice))
                For Each priceItem In New TextBox() {txt_price, txt_price1, txt_price2, txt_price3, txt_price4, txt_price5, txt_priceC}
                    If cmo_setStatus.SelectedIndex = 2 Then
                        priceItem.ReadOnly = True
                    Else
                        priceItem.ReadOnly = goodPriceIsReadOnly
                    End If
                Next
            End If

            ' Read-only mode hides the save button but leaves the fields filled in.
            If Main.readOnlyMode Then
                cmd_save.Visible = False
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки карточки товара", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the good with one joined query. A row comes back only when the good appears in goods,
    ''' its category, active_goods_with_LastInPrice and all_goods; if there is no row, t.Rows(0)
    ''' throws and the error dialog is shown.
    ''' </summary>
    Private Sub loadGoodInfo()
        Try
            Dim t = SQLSelect("SELECT gc.name, g.barcode, g.name, g.price, g.price1, g.price2, g.price3, g.comment," &
                                  " gc.id, g.ext1, g.ext2, g.ext3, g.ext4, g.ext5, ag.stock, " & _
                                  "g.set_status, g.priceC, gc.goods_type, g.minimum_stock, gwip.in_price, " & _
                                 "gc.digits as digits, " & _
                                 "g.price4 as price4, " & _
                                 "g.price5 as price5 " & _
                                  "FROM goods as g, goodsCategories as gc, " & _
                                  "active_goods_with_LastInPrice as gwip, " & _
                                  "all_goods as ag " & _
                                  "WHERE ag.id=g.id and gc.id=g.group_id " & _
                                  "and g.id=gwip.id and g.id=" & _goodId).Tables(0)

            With t.Rows(0)

                ' Columns are read mostly by position, so these indexes must follow the order of
                ' the SELECT list.
                Dim groupId = CInt(.Item(8))

                Dim grName = .Item(0).ToString
                selectedCategoryId = groupId

                Dim barcode = .Item(1).ToString()
                Dim gName = .Item(2).ToString()
                Dim price = CDec(.Item(3))
                Dim price1 = CDec(.Item(4))
                Dim price2 = CDec(.Item(5))
                Dim price3 = CDec(.Item(6))
                Dim price4 = CDec(.Item("price4"))
                Dim price5 = CDec(.Item("price5"))
                Dim priceC = CDec(.Item(16))

                Dim ext1 = .Item(9).ToString
                Dim ext2 = .Item(10).ToString
                Dim ext3 = .Item(11).ToString
                Dim ext4 = .Item(12).ToString
                Dim ext5 = .Item(13).ToString

                Dim stock = CDec(.Item(14))
                Dim minimumStock = CDec(.Item(18))

                Dim lastInPrice = CDec(.Item(19))

                Dim gComment = .Item(7).ToString()

                Dim setStatus = CInt(.Item(15))

                ' selectedGoodType comes from the category's goods_type and decides the
                ' certificate and alcohol branches below.
                selectedGoodType = CInt(t.Rows(0).Item(17))

                Dim digits = CInt(t.Rows(0).Item("digits"))

                ' Stock is read-only for sets (status above 0) and for services, e.g. status 1
                ' gives ReadOnly.
                txt_stock.ReadOnly = setStatus > 0 Or selectedGoodType = GoodTypes.service
                For Each ctrl In New TextBox() {txt_price,
                                                txt_price1,
                                                txt_price2,
                                                txt_price3,
                                                txt_priceC}
                    ' Only five price boxes are handled here; Load handles price4 and price5 for
                    ' existing goods.
                    ctrl.ReadOnly = (setStatus = 2)
                Next

                Debug.WriteLine("txt readonly" & txt_price.ReadOnly)

                txt_name.Text = gName
                txt_barcode.Text = barcode
                txt_price.Text = price.ToString("N2")
                txt_price1.Text = price1.ToString("N2")
                txt_price2.Text = price2.ToString("N2")
                txt_price3.Text = price3.ToString("N2")
                txt_price4.Text = price4.ToString("N2")
                txt_price5.Text = price5.ToString("N2")
                txt_priceC.Text = priceC.ToString("N2")
                txt_lastInPrice.Text = lastInPrice.ToString("N2")
                txt_ext1.Text = ext1
                txt_ext2.Text = ext2
                txt_ext3.Text = ext3
                txt_ext4.Text = ext4
                txt_ext5.Text = ext5
                ' "0.####" shows up to four decimals with no trailing zeros, e.g. 2.5 shows as
                ' "2.5".
                txt_stock.Text = stock.ToString("0.####")
                ' The minimum stock uses the format countFormat builds from the category's digits
                ' value.
                txt_minimumStock.Text = minimumStock.ToString(countFormat(digits))
                txt_comment.Text = gComment
                ' set_status is used directly as the combo index, so stored values have to fall
                ' within the four items added in Load.
                cmo_setStatus.SelectedIndex = setStatus
                cmd_category.Text = grName
                loadImage()
                loadGoodsInSets()

                If selectedGoodType = GoodTypes.certificate Then
                    ' The nominal and reusable flag are filled only when exactly one certificate
                    ' row exists; otherwise the fields keep their earlier values.
                    Dim e = SQLSelect("SELECT nominal, reusable FROM certificates WHERE good_id=" & _goodId)
                    If IsNothing(e) Then

                    Else
                        If e.Tables(0).Rows.Count = 1 Then
                            Dim certNominal = CDec(e.Tables(0).Rows(0).Item("nominal"))
                            txt_certNominal.Text = certNominal.ToString("N2")
                            Dim isReusable = CInt(e.Tables(0).Rows(0).Item("reusable"))
                            chk_reused.Checked = isReusable = 1
                        End If
                    End If
                    ' The certificate price box mirrors the main price that was just formatted.
                    txt_certPrice.Text = txt_price.Text
                End If

                Select Case selectedGoodType
                    Case GoodTypes.alcohol,
                        GoodTypes.beer, GoodTypes.tobacco
                        loadAlcoholParametrs()
                End Select

                ' After a certificate is loaded, its barcode, barcode generator, category and
                ' certificate options are locked; only the reusable checkbox stays editable.
                If selectedGoodType = GoodTypes.certificate Then
                    txt_barcode.ReadOnly = True
                    lbl_genBarcode.Enabled = False
                    cmd_category.Enabled = False
                    For Each ctrl As Control In group_certOptions.Controls
                        ctrl.Enabled = False
                    Next
                    chk_reused.Enabled = True
                End If

                ' Adds up the quantities of this good in non-deleted reserved orders. GROUP BY
                ' returns no row when there are none, and then the else branch shows "0".
                Dim c = SQLSelect("SELECT TOTAL(oi.good_count) as count " & _
                                  "FROM order_items as oi, orders as o " & _
                                  "WHERE oi.good_id=" & _goodId & " and oi.order_id=o.id and " & _
                                  "oi.is_deleted=0 and o.is_deleted=0 and " & _
                                  "o.is_reserved=1 GROUP BY oi.good_id").Tables(0)
                If c.Rows.Count = 1 Then
                    txt_reserved.Text = CDec(c.Rows(0).Item("count")).ToString("# ##0.###")
                Else
                    txt_reserved.Text = "0"
                End If

                Debug.WriteLine("txt readonly" & txt_price.ReadOnly)
            End With

        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки данных о товаре", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads code, size and alcCode for _goodId, using 0 or an empty value when no row exists. It
    ''' then selects the first combo item whose text starts with the code padded to three digits,
    ''' e.g. code 5 matches "(005)...". When nothing matches, the selection is left as it was.
    ''' </summary>
    Private Sub loadAlcoholParametrs()
        Try
            Dim m = SQLSelect("SELECT code as code, size as size, alcCode as alcCode FROM alcohol_goods WHERE good_id=" & _goodId).Tables(0)

            Dim size = If(m.Rows.Count > 0, CDec(m.Rows(0).Item("size")), 0)
            Dim alcoholCode = If(m.Rows.Count > 0, CInt(m.Rows(0).Item("code")), 0)
            Dim alcCode = If(m.Rows.Count > 0, m.Rows(0).Item("alcCode").ToString, "")

            For c = 0 To cmo_alcoholType.Items.Count - 1
                If cmo_alcoholType.Items(c).ToString Like "(" & alcoholCode.ToString("000") & ")*" Then
                    Debug.WriteLine("i: " & c)
                    cmo_alcoholType.SelectedIndex = c
                    Exit For
                End If
            Next
            ' NumericUpDown.Value throws if size is outside Minimum and Maximum; that is caught
            ' below, logged and reported.
            num_alcoholSize.Value = size
            txt_alcCode.Text = alcCode
        Catch ex As Exception
            Nlogger.Error(ex)
            sendError(ex, "Ошибка загрзуки алкогольных параметров товара")
        End Try
    End Sub

End Class
End Namespace
