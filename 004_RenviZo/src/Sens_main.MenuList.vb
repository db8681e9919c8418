' Runs the cafe-mode menu of the sales form. The menu is a ListView of category and goods buttons
' that the cashier browses or searches, and it feeds the dg_basket grid. Clicking a category
' replaces the list with its subgroups and goods, while clicking a good (or a single search hit
' that matches a barcode) adds basket rows and recalculates the order. Key presses are sent to the
' search box and stamp _downTime, and the timer starts the search only after the configured delay,
' so searching is debounced instead of running on every keystroke. The click handler relies on the
' SubItems layout that both the category view and the search view build.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Data.SQLite
Imports System.Drawing.Text
Imports System.IO
Imports RenviZo.FunctionsNum
Imports RenviZo.frm_goodImage
Imports RenviZo.PublicSub
Imports RenviZo.TellavelClient
Imports RenviZo.rules

Namespace RenviZo
Partial Public Class Sens_main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles a click on a menu item, and is also called directly by the search with a preset
    ''' count. goodCount -1 means no preset count, and useScale is passed through to the count
    ''' dialog. A folder item carries its id in SubItems(1) and "cat" or "sub" in SubItems(2). A
    ''' good carries an empty SubItems(1), its id in SubItems(2) and its price in SubItems(3), so
    ''' SubItems(2) decides which branch runs.
    ''' </summary>
    Private Sub menu_list_MouseClick(sender As Object, e As MouseEventArgs, Optional goodCount As Decimal = -1, Optional useScale As Boolean = True) Handles menu_list.MouseUp
        Try
            ' Each category click builds a new ImageList of rendered buttons, so a collection is
            ' forced first.
            GC.Collect()
            ' No menu action runs without a server reply. The method stops with a warning before
            ' touching the list or the basket.
            If Not sendPingToServer(fromSetting:=False, pingTime:=3) Then
                MessageBox.Show("Действие невозможно выполнить. т.к. нет связи с сервером.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Only a single selection is acted on. With zero or several selected items the handler
            ' does nothing beyond the ping.
            If menu_list.SelectedItems.Count = 1 Then

                ' Every list item gets one image in this list, in the same order as the items are
                ' added. This keeps ImageIndex aligned with the item's position.
                Dim imlist As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(btnW, btnH)}

                If menu_list.SelectedItems(0).SubItems(2).Text = "cat" Or menu_list.SelectedItems(0).SubItems(2).Text = "sub" Then

                    Dim selectedCat = CInt(menu_list.SelectedItems(0).SubItems(1).Text)
                    Dim allGroups = tellavel.db.goodsAndCategories.groups.getGroupsList()
                    Dim selectedSubGroups = allGroups.Where(Function(g) g.parentId = selectedCat).ToList()
                    Dim orderedSubGroups = From sg In selectedSubGroups Order By sg.name

                    ' The current view is replaced completely. Subgroups come first, sorted by
                    ' name, and goods of the selected group follow.
                    menu_list.Items.Clear()
                    Dim l As Integer = 0
                    Dim l2 As Integer = 0

                    For Each s In orderedSubGroups
                        Dim groupName = s.name
                        menu_list.Items.Add(groupName)
                        With menu_list.Items(menu_list.Items.Count - 1)
                            .SubItems.Add(s.id.ToString())
                            .SubItems.Add("sub")

                            imlist.Images.Add(createButton(My.Resources.ic_folder_open_black_48dp, groupName, "", ""))

                            ' Folder buttons take image indexes 0 to l2-1. The goods below
                            ' continue after them.
                            .ImageIndex = l2
                        End With

                        l2 += 1
                        l = l2
                    Next

                    ' When salesWithZero is off, only goods with positive stock, or of goods type
                    ' 2, are listed.
                    Dim strSalesWithZero = If(salesWithZero, "", " and (stock>0 or goods_type=2 )")
                    Dim sqlSelectGoods = "SELECT id, name, price, stock FROM active_goods WHERE set_status<>3 and group_id=" & selectedCat & strSalesWithZero & " ORDER BY name"
                    Dim tblGoods = SQL.SQLSelect(sqlSelectGoods)
                    If IsNothing(tblGoods) Then
                        Nlogger.Error("Не удалось загрузить товары")
                        Exit Sub
                    End If

                    Dim path = CyvaZa.main.goodsPhotosPath
                    Nlogger.Debug("Загружаем позиций в выбранной категории: " & tblGoods.Tables(0).Rows.Count)
                    ' Each good's image index is offset by the number of subgroups. For example,
                    ' with 2 subgroups the first good uses image 2, the second uses image 3, and
                    ' so on, matching the images appended after the folder buttons.
                    For l = 0 To tblGoods.Tables(0).Rows.Count - 1
                        Dim goodName = tblGoods.Tables(0).Rows(l)(1).ToString()
                        Dim price = CDec(tblGoods.Tables(0).Rows(l)(2)).ToString("N2")
                        Dim goodStock = CDec(tblGoods.Tables(0).Rows(l)(3)).ToString("0.##")

                        ' The id and price go into hidden sub-columns. The click branch below
                        ' reads the id back from SubItems(2).
                        menu_list.Items.Add(goodName & "                                                    ")
                        Dim goodId = CInt(tblGoods.Tables(0).Rows(l)(0))

                        With menu_list.Items(menu_list.Items.Count - 1)
                            .BackColor = Color.Green
                            .SubItems.Add("")       'img
                            .SubItems.Add(goodId.ToString())
                            .SubItems.Add(price)

                            .UseItemStyleForSubItems = False
                            .SubItems(2).ForeColor = Color.Green
                            .SubItems(3).ForeColor = Color.White
                            .ImageIndex = l + l2
                        End With
                        Dim hImg As Image = Nothing
                        If showPhotos Then
                            ' The photo is fetched only when showPhotos is on. Otherwise
                            ' createButton gets Nothing and the button is drawn with text only.
                            hImg = getGoodImage(goodId)
                        End If
                        imlist.Images.Add(createButton(hImg, goodName, price, goodStock))
                    Next

                    ' The image list is assigned only after every button has been added. The back
                    ' button is enabled because the view is no longer the root menu.
                    menu_list.LargeImageList = imlist
                    cmd_back.Enabled = True
                Else

                    ' The query joins the good to its category to get the free-price and excise
                    ' flags. It assumes the id exists and reads row 0 without checking.
                    Dim good_id = CInt(menu_list.SelectedItems(0).SubItems(2).Text)
                    Dim q = "SELECT  ag.name, ag.price, ag.set_status, ag.digits, ag.goods_type, gc.is_freePrice, gc.is_ukr_excise FROM all_goods as ag, goodsCategories as gc WHERE gc.id=ag.group_id and ag.id=" & good_id
                    Dim data = SQL.SQLSelect(q)
                    Dim set_status = CInt(data.Tables(0).Rows(0)(2))

                    ' For a bundle, the bundle row itself is not added. Each non-deleted component
                    ' is added with the count and discount stored in good_sets.
                    If set_status = tellavel.db.goodsAndCategories.goodsSetStatuses.Bundle Then

                        'it is a bundle. We will add the goods of this bundle to dg
                        Dim tblSetItems = SQL.SQLSelect("SELECT good_id, count, discount FROM good_sets WHERE parent_id=" & good_id & " and is_deleted = 0").Tables(0)
                        For Each dr As DataRow In tblSetItems.Rows
                            Dim goodId = CInt(dr(0))
                            Dim setItemCount = CDec(dr(1))
                            Dim setItemDiscount = CDec(dr(2))

                            Dim qSetGoods = "SELECT  ag.name, ag.price, ag.digits, ag.goods_type FROM all_goods as ag WHERE ag.id=" & goodId
                            Dim tblSetGoods = SQL.SQLSelect(qSetGoods).Tables(0)
                            Dim goodName = tblSetGoods.Rows(0)(0).ToString()
                            Dim goodPrice = CDec(tblSetGoods.Rows(0)(1))
                            Dim digits = CInt(tblSetGoods.Rows(0)(2))
                            Dim good_type = CInt(tblSetGoods.Rows(0)(3))

                            ' Basket rows always follow the column order id, name, price, count,
                            ' discount, a zero slot, type, digits. Every Rows.Add in this file
                            ' uses that layout.
                            dg_basket.Rows.Add(New Object() {goodId, goodName, goodPrice, setItemCount, setItemDiscount, 0, good_type, digits})

                            dg_basket.FirstDisplayedScrollingRowIndex = dg_basket.RowCount - 1
                        Next
                        txt_search.Select()
                        Order_recalc(False, False)
                    Else
                        Dim selectedGoodRow = data.Tables(0).Rows(0)
                        Dim goodName = selectedGoodRow(0).ToString()
                        Dim price = CDec(selectedGoodRow(1))
                        Dim digits = CInt(selectedGoodRow(3))
                        Dim good_type = CInt(selectedGoodRow(4))
                        Dim isFreePrice As Integer = selectedGoodRow("is_freePrice")
                        Dim isUkrExcise = CInt(selectedGoodRow("is_ukr_excise")) = 1

                        ' Without a preset count, a weight good enters the basket with count 0 and
                        ' any other good with count 1. A preset count from a scale barcode
                        ' overrides both.
                        If good_type = tellavel.db.goodsAndCategories.goodsTypes.weight Then
                            ' добавляем но без кол-во. не даем выбрать значение

                            dg_basket.Rows.Add(New Object() {good_id, goodName, price, If(goodCount <> -1, goodCount, 0), 0, 0, good_type, digits})

                        Else
                            dg_basket.Rows.Add(New Object() {good_id, goodName, price, If(goodCount <> -1, goodCount, 1), 0, 0, good_type, digits})
                        End If

                        ' The new row is scrolled into view and made the only selected row.
                        ' _setCount edits the selected row.
                        dg_basket.FirstDisplayedScrollingRowIndex = dg_basket.RowCount - 1
                        For Each drr As DataGridViewRow In dg_basket.Rows
                            drr.Selected = False
                        Next
                        dg_basket.Rows(dg_basket.RowCount - 1).Selected = True



                        Dim cnt As New count()
                        ' The count dialog opens for every good when requestCountForAllGoods is
                        ' set, and always for weight goods. If the dialog returns False, the new
                        ' row's count is forced to 0 so that no guessed quantity stays in the
                        ' basket.
                        If CyvaZa.main.requestCountForAllGoods Or good_type = tellavel.db.goodsAndCategories.goodsTypes.weight Then
                            If Not cnt._setCount(dg_basket, cGoodName.Index, cGoodCount.Index, cGoodPrice.Index, cDigits.Index, cGoodType.Index, "",
                                                 "", isFreePrice = 1, "", False,
                                                 -1, False, useScale) Then

                                dg_basket.SelectedRows(0).Cells(cGoodCount.Index).Value = 0
                            End If
                        End If


                        ' Goods whose category has the excise flag immediately open the comment
                        ' input in its third-argument mode.
                        If isUkrExcise Then
                            cmd_comment_Click(Nothing, Nothing, True)
                        End If

                        ' With autoResumeToHome, reset_menu returns to the root menu and does the
                        ' recalculation itself. Otherwise the current view stays and only the
                        ' totals are recalculated.
                        If CyvaZa.cafe.autoResumeToHome Then
                            reset_menu()
                        Else
                            txt_search.Select()
                            Order_recalc(False, False)
                        End If
                    End If

                End If
                Me.Select()
                Me.Activate()
            End If
        Catch ex As Exception
            ' The exception text is checked against the localized message that appears when an
            ' image cannot be added to an ImageList. That case gets its own user message about
            ' large categories. Any other failure goes to the generic error form.
            If ex.Message Like "*Добавление изображения к ImageList невозможно*" Then
                Nlogger.Error(ex, "Ошибка при выборе позиции в меню")
                MessageBox.Show("Не удалось загрузить информацию из базы данных. Возможно, что в выбранной категории большое количество товаров.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                frm_errorMsg.error("Ошибка при выборе позиции в меню", ex, True)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Also bound to the back button. It rebuilds the root menu, empties the search text and
    ''' recalculates, so both navigation and the auto-return after adding a good end here.
    ''' </summary>
    Public Sub reset_menu() Handles cmd_back.MouseUp
        MenuCreate()
        txt_search.Clear()
        cmd_back.Enabled = False    'search mode
        Order_recalc(False, False)
        txt_search.Select()
    End Sub

    ''' <summary>
    ''' Runs the goods search from the timer after typing pauses. It matches names, barcodes and
    ''' optionally the ext fields, and for longer text it also matches one-typo variants. It
    ''' replaces the menu with the results and adds the good directly when exactly one result's
    ''' barcode contains the pattern.
    ''' </summary>
    Private Sub seachInMenu()

        Try
            Dim sw = New Stopwatch()
            sw.Start()

            ' If another form is active, the search is postponed rather than dropped. _downTime is
            ' restarted, so the timer tries again after one more delay.
            If Form.ActiveForm IsNot Me Then
                _downTime = Now
                Exit Sub
            End If

            If Not sendPingToServer(fromSetting:=False, pingTime:=3) Then
                MessageBox.Show("Действие невозможно выполнить. т.к. нет связи с сервером.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim imlist As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(btnW, btnH)}

            Dim searchPattern = txt_search.Text
            ' Patterns under 3 characters are ignored silently. Only the 50-character limit is
            ' reported to the user.
            If searchPattern.Length < 3 Then
                ' нельзя искать по < 3 символов
                Exit Sub
            ElseIf searchPattern.Length > 50 Then
                MessageBox.Show("Поисковый запрос не должен превышать 50 символов.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' просмотреть карту покупателя
            Dim discountCardScanPrefix = CyvaZa.devices.barcodeScaner.discountCardBarcode
            ' A scan starting with the configured discount-card prefix is tried as a client card
            ' first. Any id other than -2 loads the client, recalculates with both flags True and
            ' clears the search. Other values fall through to an ordinary goods search.
            If searchPattern.StartsWith(discountCardScanPrefix) Then
                Dim discountCardClientId = tellavel_clients.getClientIdFromBarcode(searchPattern)
                If discountCardClientId <> -2 Then
                    ' this is discount card
                    _clientId = discountCardClientId
                    loadClientInfo()
                    Order_recalc(True, True)
                    txt_search.Clear()
                    Exit Sub
                End If
            End If

            ' A Decimal assigned Nothing is 0. The value is only used when isScalesBarcode becomes
            ' True.
            Dim goodCount As Decimal = Nothing
            Dim isScalesBarcode As Boolean = False
            Dim weightBarcodePrefix = CyvaZa.devices.barcodeScaner.weightBarcodePrefix


            ' Scale barcodes are recognised only when a prefix is configured and the scan is a
            ' valid 13-character barcode that starts with it.
            If weightBarcodePrefix.Length > 0 Then
                If searchPattern.StartsWith(weightBarcodePrefix) And barcodes.isCorrectBarcode(searchPattern) And Trim(searchPattern).Length = 13 Then
                    ' это возвращает коректно ШК с весов? и  ШК = 13 символов.
                    Nlogger.Debug("Это весовой ШК")
                    ' Characters 8 to 12 hold the weight in thousandths. For a scan whose
                    ' characters 3 to 7 are 12345 and 8 to 12 are 01234, goodCount becomes 1.234.
                    ' The search pattern is rebuilt as prefix, 12345 and 00000, followed by a
                    ' computed check digit, which matches the good's own barcode that has a zero
                    ' weight part.
                    Dim weightStr = Mid(searchPattern, 8, 5)

                    If weightStr.Length > 0 Then
                        goodCount = CDec(weightStr) / 1000
                        searchPattern = weightBarcodePrefix & Mid(searchPattern, 3, 5) & "00000"
                        searchPattern &= barcodes.controlSumEAN13(searchPattern)
                        isScalesBarcode = True
                    End If
                End If
            End If


            ' Base condition: name or barcode contains the text, plus the five ext fields when
            ' searchInExtField is on. The group is closed after the optional part so the typo
            ' variants below can be ORed around it.
            Dim searchWhere = "(lower(ag.name) like '%" & Funcs.TextSQL(searchPattern) & "%' or lower(ag.barcode) like '%" & Funcs.TextSQL(searchPattern) & "%'"
            If CyvaZa.cafe.searchInExtField Then
                searchWhere &= " or lower(ag.ext1) like '%" & Funcs.TextSQL(searchPattern) & "%' or  " &
                                           "lower(ag.ext2) like '%" & Funcs.TextSQL(searchPattern) & "%' or  " &
                                           "lower(ag.ext3) like '%" & Funcs.TextSQL(searchPattern) & "%' or  " &
                                           "lower(ag.ext4) like '%" & Funcs.TextSQL(searchPattern) & "%' or  " &
                                           "lower(ag.ext5) like '%" & Funcs.TextSQL(searchPattern) & "%' "
            End If
            searchWhere &= ")"


            ' Typo-tolerant matching applies only to text longer than 6 characters that is not a
            ' valid barcode. For every position it adds three name patterns. For "abcdefg" at
            ' position 1 these are "_bcdefg" (the character replaced by the one-character LIKE
            ' wildcard), "bcdefg" (the character dropped) and "a_bcdefg" (a wildcard inserted
            ' after it). The insertion is skipped at the last position.
            If Not barcodes.isCorrectBarcode(searchPattern) Then
                If searchPattern.Length > 6 Then
                    searchWhere = "( " & searchWhere

                    For i = 1 To searchPattern.Length
                        Dim searchPattern1 = searchPattern.Remove(i - 1) & "_" & searchPattern.Remove(0, i)
                        searchWhere &= " OR (lower(ag.name) Like '%" & Funcs.TextSQL(searchPattern1) & "%')"

                        searchPattern1 = searchPattern.Remove(i - 1) & searchPattern.Remove(0, i)
                        searchWhere &= " OR (lower(ag.name) like '%" & Funcs.TextSQL(searchPattern1) & "%')"

                        If i <> searchPattern.Length Then
                            searchPattern1 = searchPattern.Remove(i) & "_" & searchPattern.Remove(0, i)
                            searchWhere &= " OR (lower(ag.name) like '%" & Funcs.TextSQL(searchPattern1) & "%')"
                        End If
                    Next
                    searchWhere &= ")"
                End If

            End If

            ' Goods types 3, 5 and 7 are always excluded. Zero-stock goods are excluded unless
            ' salesWithZero is set.
            Dim sqlSearch = "SELECT ag.id, ag.name, ag.price, ag.stock, ag.barcode as barcode FROM active_goods as ag " &
                            "WHERE ag.goods_type<>3 and ag.goods_type<>7 and ag.goods_type<>5 " & If(salesWithZero, "", " and ag.stock>0") &
                            " and " & searchWhere & "  ORDER BY ag.name"


            menu_list.Items.Clear()
            Console.WriteLine(sqlSearch)
            Dim data = SQL.SQLSelect(sqlSearch)
            ' Items are gathered in an array and added in one AddRange after the image list is
            ' assigned. Item i uses image i, because each row appends exactly one image.
            Dim itm As ListViewItem() = New ListViewItem(data.Tables(0).Rows.Count - 1) {}


            Dim path = CyvaZa.main.goodsPhotosPath

            For i As Integer = 0 To data.Tables(0).Rows.Count - 1

                Dim id = CInt(data.Tables(0).Rows(i)(0))
                Dim name = data.Tables(0).Rows(i)(1).ToString()
                Dim price = CDec(data.Tables(0).Rows(i)(2))
                Dim stock = CDec(data.Tables(0).Rows(i)(3)).ToString("0.##")

                itm(i) = New ListViewItem(name & "                                                    ")
                With itm(i)
                    .BackColor = Color.Green
                    .SubItems.Add("")
                    .SubItems.Add(id.ToString())
                    .SubItems.Add(price.ToString())

                    .UseItemStyleForSubItems = False
                    .SubItems(2).ForeColor = Color.Green
                    .SubItems(3).ForeColor = Color.White
                    .ImageIndex = i
                End With

                Dim pictureFileName As String = String.Empty
                If showPhotos Then
                    Dim goodPhotoPath = path & "\" & id & "\"
                    If Directory.Exists(goodPhotoPath) Then
                        ' The photo is the first file in the good's own folder with a jpg, jpeg,
                        ' png or bmp extension, compared in lowercase and taken in the order
                        ' GetFiles returns.
                        For Each pictureFilePath As String In Directory.GetFiles(path & "\" & id & "\", "*.*", SearchOption.TopDirectoryOnly).Where(Function(fileName1 As String) fileName1.ToLower.EndsWith(".jpg") Or fileName1.ToLower.EndsWith(".jpeg") Or fileName1.ToLower.EndsWith(".png") Or fileName1.ToLower.EndsWith(".bmp"))
                            pictureFileName = pictureFilePath
                            Exit For
                        Next
                    End If
                End If

                Dim picture As Image = Nothing
                If pictureFileName.Length > 0 Then
                    ' A photo that cannot be loaded is only logged, and the button is drawn
                    ' without it.
                    Try
                        picture = Image.FromFile(pictureFileName)
                    Catch ex As Exception
                        Nlogger.Debug(ex, "Не удалось добавить изображение из файла")

                    End Try
                End If

                imlist.Images.Add(createButton(picture, name, price.ToString("N2"), stock))
            Next
            menu_list.LargeImageList = imlist

            menu_list.Items.AddRange(itm)
            cmd_back.Enabled = True
            Nlogger.Debug("Поиск в кафе за " & (sw.ElapsedMilliseconds / 1000) & "s")

            ' The automatic add happens only for a single result whose barcode contains the
            ' pattern, so a single match by name just shows the button. For a scale barcode, the
            ' decoded weight is passed as the count and useScale is turned off, so the weight is
            ' not requested again.
            If data.Tables(0).Rows.Count = 1 Then
                ' если найден 1 товар с точным совпадением, и поиск шел по ШК, то добавляем его в заказ
                If data.Tables(0).Rows(0)("barcode").ToString.ToLower.Contains(searchPattern.ToLower) Then
                    menu_list.Items(0).Selected = True
                    Dim useScale = Not isScalesBarcode
                    menu_list_MouseClick(Nothing, Nothing, If(isScalesBarcode, goodCount, -1), useScale)
                End If
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при поиске в режиме Кафе", ex, True)
        End Try
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmd_close.MouseUp
        Main.SelectExitMode()
    End Sub

    ''' <summary>
    ''' Drives both the clock label and the debounced search. Once the pause since the last
    ''' keystroke exceeds searchDelay, _downTime is moved a year ahead so the search fires once,
    ''' until the next keystroke resets it.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try

            If Not IsNothing(_downTime) Then
                If (Date.Now - _downTime).TotalMilliseconds > CyvaZa.main.searchDelay Then
                    _downTime = Now.AddYears(1)
                    seachInMenu()
                End If
            End If
            lbl_time.Text = Now.ToString("HH:mm:ss")
        Catch ex As Exception
            frm_errorMsg.error("Ошибка таймера кафе", ex, False)
        End Try
    End Sub

    Private Sub cmd_up_Click(sender As Object, e As EventArgs) Handles cmd_up.MouseUp
        Funcs.selectRowInDG(dg_basket, e, True)
    End Sub

    Private Sub cmd_down_Click(sender As Object, e As EventArgs) Handles cmd_down.MouseUp
        Funcs.selectRowInDG(dg_basket, e, False)
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.MouseUp
        ' The cancel is refused when the access check returns the cancel sentinel. Otherwise the
        ' basket is discarded by NewOrder.
        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.basket_cancelCheck, -1, True) = defs.authUserId_cancel Then
            Debug.WriteLine("Отменена операции, недостаточно прав")
            Exit Sub
        End If

        NewOrder()
    End Sub

    ''' <summary>
    ''' Resets the form for a new order. It empties the basket and the totals, detaches the client
    ''' and refreshes the second monitor. The order number shown is one more than the highest
    ''' cafe_orders id, or 1 when the table is empty.
    ''' </summary>
    Public Sub NewOrder()
        Try
            _isNewOrder = True
            dg_basket.Rows.Clear()
            'get order id
            Dim tbl = SQL.SQLSelect("SELECT  id  FROM cafe_orders ORDER by id DESC LIMIT 1")
            If tbl.Tables(0).Rows.Count = 0 Then
                lbl_order.Text = "1"
            Else
                lbl_order.Text = (CInt(tbl.Tables(0).Rows(0)(0)) + 1).ToString
            End If

            lbl_table.Text = "-"
            lbl_peoples.Text = "-"

            ' The OK button is emptied and shown as unavailable until something new gives it a tag
            ' and text.
            cmd_OK.Tag = String.Empty
            cmd_OK.Text = " "

            formsDesign.setButtonStyle(Nothing, Nothing, New Button() {cmd_OK}, Nothing)
            cmd_OK.Cursor = Cursors.No

            lbl_summ.Text = 0.ToString("F2")
            txt_nal.Text = "0"
            lbl_minus.Text = 0.ToString("F2")
            lbl_discountOnSale.Text = 0.ToString("N2")
            lbl_goods.Text = 0.ToString("N2")

            ' -1 is the no-client value, and loadClientInfo is called to refresh the client
            ' display for it.
            _clientId = -1
            loadClientInfo()
            frm_secondMonitor.updateInfo()

            txt_search.Select()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при подготовке к новому заказу", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' While neither the search box nor the cash box has focus, Latin or Cyrillic letters, digits
    ''' and spaces are appended to the search text. Backspace (character code 8) removes its last
    ''' character. Each of these restarts the search delay through _downTime.
    ''' </summary>
    Private Sub keyPressOnmain(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        If Not txt_search.Focused And Not txt_nal.Focused Then
            If e.KeyChar Like "[a-zA-Zа-яА-Я0-9]" Or e.KeyChar = " " Then
                _downTime = Now
                With txt_search
                    .Focus()
                    .Text &= e.KeyChar
                    .SelectionStart = .TextLength
                    .SelectionLength = 0
                End With
            End If

            If Asc(e.KeyChar) = 8 And txt_search.TextLength > 0 Then
                txt_search.Text = txt_search.Text.Remove(txt_search.TextLength - 1, 1)
                _downTime = Now
            End If
        End If
    End Sub

    Private Sub txt_nal_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt_nal.KeyPress
        ' Whether the key is rejected is decided by CheckValues.numericInTextbox. The totals are
        ' recalculated on every key press.
        e.Handled = CheckValues.numericInTextbox(sender, e, 10, False, 2)
        Order_recalc(False, False)
    End Sub

    Private Sub txt_nal_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txt_nal.MouseUp
        ' On touch screens the amount is entered on the numeric board. An empty board result is
        ' stored as "0" so the cash field is never blank.
        If CyvaZa.cafe.isTouchScreen Then
            numboard.ShowBoard(locate.getStr(locate.strs.сумма), False)
            If numboard.txt_pass.Text.Length = 0 Then
                txt_nal.Text = "0"
            Else
                txt_nal.Text = numboard.txt_pass.Text
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the count dialog for the selected basket rows. Free price is enabled only when exactly
    ''' one row is selected and that good's category has the flag. With several rows, the dialog
    ''' runs with free price off.
    ''' </summary>
    Private Sub cmd_count_click() Handles cmd_count.Click
        Try

            Dim cntRec As Integer = dg_basket.SelectedRows.Count

            If cntRec = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim freePriceEnabled = False
            If dg_basket.SelectedRows.Count = 1 Then
                Dim goodId = CInt(dg_basket.SelectedRows(0).Cells(cGoodId.Index).Value)
                freePriceEnabled = CInt(SQL.SQLSelect("SELECT gc.is_freePrice FROM goods as g, goodscategories as gc WHERE g.group_id=gc.id and g.id = " & goodId).Tables(0).Rows(0)(0)) = 1
            End If

            Dim cnt As New count()
            cnt._setCount(dg_basket, cGoodName.Index, cGoodCount.Index, cGoodPrice.Index, cDigits.Index, cGoodType.Index, "",
                          "", freePriceEnabled, "", False,
                          -1, False, True)

            txt_search.Select()
            ' The recalculation passes True as the first argument here, unlike the menu paths,
            ' after the count has been edited.
            Order_recalc(True, False)
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при изменении количества", ex, True)
        End Try
    End Sub

End Class
End Namespace
