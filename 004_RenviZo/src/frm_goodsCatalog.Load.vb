' Runs the goods catalog form: on load it authorizes the viewer, records the opening in action
' history, localizes and styles the controls, resets every search filter and starts Timer1. It
' then closes the form if no live category exists; otherwise it applies the price-visibility
' rights and loads the list. Delete and copy split on work mode: in home mode the selected ids go
' to tellavelHome, and only when the selected point allows remote control; otherwise they act on
' the local database. Printing copies the grid rows into a DataTable for a FastReport template the
' user picks. Ctrl key shortcuts call the same routines as the buttons.
Imports System.Drawing.Printing
Imports Newtonsoft.Json

Namespace RenviZo
Partial Public Class frm_goodsCatalog
    Inherits System.Windows.Forms.Form

#Region "Выполнение загрузки данных"

    'Метки для асинхронной загрузки данных
#End Region

#Region "oRDINARY Methodes"

    Private Sub frm_goods_catalog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The shared load state is reset to Stopped before the list is loaded further down.
            asyncLoadState = asyncLoadStates.Stopped
            ' Times the whole load; the elapsed seconds are written to debug output near the end
            ' with two decimals.
            Dim sw = New Stopwatch
            sw.Start()
            ' The id returned here is kept in _authUserId and used later for history records and
            ' rights checks; on cancel the form closes before any history entry is written.
            _authUserId = frm_usersRules.doWithLevelAccess(frm_usersRules.actions.goods_show_catalog, -1, False)
            If _authUserId = defs.authUserId_cancel Then Me.Close() : Return

            'Диначала всегда открываем форму, записываем в историю, затем проверяем права доступа ниже.
            Dim h As New tellavel.db.actionsHystory.actionHystory With {
                .actionType = tellavel.db.actionsHystory.action.actionsTypes.open,
                .subjectType = tellavel.db.actionsHystory.action.subjectTypes.goodCatalog,
                .userId = _authUserId,
                .comment = "Открыт каталог товаров"
            }
            ' Saved before the categories check below, so an open event is recorded even when the
            ' form then closes for lack of categories.
            h.save()

            Me.BackColor = CyvaZa.design.backColor
            locate.translateForm(Me, cGoodExt1, cGoodExt2, cGoodExt3, cGoodExt4, cGoodExt5, lbl_count, lbl_names, lbl_summ)
            cmd_clearSearch.BackColor = txt_searchQuery.BackColor
            ' SplitterDistance throws when the value is outside the range the container allows, so
            ' this assignment has its own empty catch and a bad height cannot abort the rest of
            ' the load.
            Try
                SplitContainer1.SplitterDistance = group_searchIn.Height + 10
            Catch ex As Exception

            End Try

            ' The three localized options go in a fixed order (all goods, same barcode, same
            ' name), so index 0 means no duplicate filtering.
            cmo_dubles.Items.Clear()
            cmo_dubles.Items.AddRange(New Object() {locate.getStr(locate.strs.всеТовары), locate.getStr(locate.strs.одинаковыйШк), locate.getStr(locate.strs.одинаковоеНазвание)})
            cmo_dubles.SelectedIndex = 0

            resetSummsAndCount()

            ' The search panel starts hidden; cmd_search_Click toggles it.
            SplitContainer1.Panel1Collapsed = True

            formsDesign.setFormSize(Me, dg_goodsList, SplitContainer1)
            formsDesign.setButtonStyle(Nothing, Nothing, {cmd_add, cmd_copy, cmd_delete, cmd_edit, cmd_goodsGroups, cmd_menu, cmd_search, cmd_supplier})

            'Присваиваем запчикам дефолтное значение (?)
            cGoodImage.DisplayIndex = 0
            ' Zoom fits each picture inside its cell, and the 1×1 bitmap as NullValue makes goods
            ' without an image show a blank cell instead of the grid's default missing-image icon.
            cGoodImage.ImageLayout = DataGridViewImageCellLayout.Zoom
            cGoodImage.DefaultCellStyle.NullValue = New Bitmap(1, 1)

            'Инициализируем имена доп полей в окне поиска
            For i As Integer = 1 To 5
                ' For each extra field 1 to 5, the matching checkbox is enabled and ticked only
                ' when the field is on, so a switched-off field can be neither chosen nor
                ' searched.
                Dim isOn As Boolean = CyvaZa.goodsProperty.ExtCollumnIsOn(i)

                ' Only direct children of group_searchIn are scanned, so the checkbox must sit
                ' directly in that group and be named chk_ext followed by the field number.
                For Each child As Control In group_searchIn.Controls
                    If child.Name = "chk_ext" & i Then
                        Dim chk As CheckBox = child
                        chk.Enabled = isOn
                        chk.Checked = isOn
                        chk.Text = CyvaZa.goodsProperty.ExtCollumnName(i)
                    End If
                Next
            Next

            ' Every filter returns to its default: no checked categories, summ option 0, count
            ' option 1, usual search in name and barcode, below-minimum filter off.
            checkedCategories.Clear()
            cmd_goodsGroups.Text = locate.getStr(locate.strs.всеКатегории)
            cmo_summOptions.SelectedIndex = 0
            cmo_countOption.SelectedIndex = 1
            txt_count.Clear()
            r_usualSearch.Checked = True
            chk_searchInName.Checked = True
            chk_searchInBarcode.Checked = True
            chk_downOfMinimum.Checked = False

            Timer1.Interval = 100
            ' keyDownTime is set a year ahead before Timer1 starts; txt_searchQuery_TextChanged
            ' resets it to the current time on every edit.
            keyDownTime = Now.AddYears(1)
            Timer1.Start()

            ' Focus goes to the search box so typed or scanned input lands there.
            txt_searchQuery.Select()

            'Проверяем наличие категорий и предлагаем их создать
            Dim gr = tellavel.db.goodsAndCategories.groups.getGroupsList
            ' Only categories that are not deleted count. With none, the user may open the
            ' category dialog, but the form closes either way and loadGoodsList is never reached.
            If gr.Where(Function(x) Not x.isDeleted).Count = 0 Then
                If MessageBox.Show("У вас нет ни одной категории товаров. Перед тем, как добавить товары, необходимо создать хотя бы одну категорию. " & vbCrLf & vbCrLf & "Перейти к созданию категорий?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    frm_CategoryControl.ShowDialog()
                End If
                Me.Close()
                Return
            End If

            'Права доступа пользователя
            Dim isShowInPrice As Boolean
            ' An access level equal to the required one passes. When it fails, the purchase-price
            ' column, every sum label and the details link are hidden together.
            isShowInPrice = frm_usersRules.getUserRuleAccess(_authUserId) >= frm_usersRules.getLevel(frm_usersRules.actions.goods_show_in_price.ToString)
            cGoodInPrice.Visible = isShowInPrice
            lbl_inPriceSumm.Visible = isShowInPrice
            lbl_inPriceSummText.Visible = isShowInPrice
            lbl_summ.Visible = isShowInPrice
            lbl_summText.Visible = isShowInPrice
            lbl_more.Visible = isShowInPrice

            'Видимость пунктов меню редактора этикеток
            If CyvaZa.devices.labelScales.type = CyvaZa.devices.labelScales.types.none Then
                ToolStripSeparator2.Visible = False
                miToLabelScale.Visible = False
            Else
                ToolStripSeparator2.Visible = True
                miToLabelScale.Visible = True
            End If

            ' Lets the window process pending messages, such as painting, before the list load
            ' runs.
            Application.DoEvents()

            loadGoodsList()

            If Main.readOnlyMode Then
                cmd_add.Visible = False
                cmd_delete.Visible = False
                cmd_copy.Visible = False
            End If

            Debug.WriteLine("catalog load sec: " & (sw.ElapsedMilliseconds / 1000).ToString("N2"))

        Catch ex As Exception
            ' An exception at any step lands here and is reported; the form stays open with
            ' whatever steps had already run.
            frm_errorMsg.error("Ошибка загрузки формы каталога товаров", ex)
        End Try
    End Sub

    Private Sub deleteGoodsFromCatalog() Handles cmd_delete.Click
        Try
            ' The count is read before the dialog so the confirmation can show how many rows will
            ' be deleted.
            Dim selectedCount As Integer = dg_goodsList.SelectedRows.Count

            Dim result = MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), selectedCount), "TELLAVEL.Market - каталог товаров", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                    ' In home mode nothing happens locally: without remote control the action
                    ' stops, otherwise each selected id from cell 0 goes to
                    ' tellavelHome.deleteGood, and the rows stay in the grid.
                    If Main.selectedPoint.remoteControl = False Then
                        MessageBox.Show("Для выбранной торговой точки отключено удаленное управление, действие не будет выполнено!", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return
                    End If

                    For Each r As DataGridViewRow In dg_goodsList.SelectedRows
                        Dim delId As Integer = r.Cells(0).Value
                        tellavelHome.deleteGood(delId)
                    Next

                    Funcs.showNotification("TELLAVEL.Market - изменения отправлены", "Информация об удалении товаров отправлена в торговую точку.")

                Else
                    ' The extra authorization runs only when the user's level is below the delete
                    ' level; cancelling it leaves everything unchanged.
                    If frm_usersRules.getLevel(frm_usersRules.actions.goods_delete) > frm_usersRules.getUserRuleAccess(_authUserId) Then
                        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.goods_delete, -1, False) = defs.authUserId_cancel Then Exit Sub
                    End If

                    ' Every row is processed in one transaction: the good is soft-deleted by
                    ' setting is_deleted=1, its grid row is removed and one history entry is saved
                    ' per good. If any step fails, the transaction is rolled back, the grid is
                    ' reloaded so removed rows come back, and the exception is rethrown to the
                    ' outer catch.
                    SQL.SQLbegin()
                    Try
                    For Each r As DataGridViewRow In dg_goodsList.SelectedRows
                        Dim delId As Integer = r.Cells(0).Value
                        SQL.SQLInsertUpdate("UPDATE goods SET is_deleted=1 WHERE id=" & delId, True)
                        dg_goodsList.Rows.Remove(r)

                        PublicSub.Nlogger.Debug("Удаляется товар: " & delId)

                        Dim h As New tellavel.db.actionsHystory.actionHystory With {
                            .actionType = tellavel.db.actionsHystory.action.actionsTypes.delete,
                            .subjectType = tellavel.db.actionsHystory.action.subjectTypes.goodCatalogItem,
                            .subjectId = delId,
                            .userId = _authUserId,
                            .comment = ""
                        }
                        h.save()
                    Next
                    ' Committed only after every selected row has been processed.
                    SQL.SQLcommit()
                    Catch
                        SQL.SQLrollback()
                        loadGoodsList()
                        Throw
                    End Try
                End If
            End If


        Catch ex As Exception
            frm_errorMsg.error("Ошибка удаления товаров из каталога", ex)
        End Try
    End Sub

    Private Sub cmd_menu_Click(sender As Object, e As EventArgs) Handles cmd_menu.Click
        Dim loc As Point
        ' The form's screen position is added to the button's position inside the form to get the
        ' point where the menu opens.
        loc = New Point(Me.Location.X + cmd_menu.Location.X, Me.Location.Y + cmd_menu.Location.Y)
        menu_goods.Show(loc)
    End Sub

    Private Sub cmd_search_Click(sender As Object, e As EventArgs) Handles cmd_search.Click
        ' Not flips the collapsed state, so each click shows or hides the search panel.
        SplitContainer1.Panel1Collapsed = Not SplitContainer1.Panel1Collapsed
    End Sub

    Private Sub dg_goodsList_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dg_goodsList.ColumnHeaderMouseClick
        myDesign.DGViews.createDGCollumnsMenu(sender, e, dg_goodsList, Me, {cGoodId, cGoodBarcode, cGoodCategory, cGoodComment, cGoodImage, cGoodMinStock})
    End Sub

    ''' <summary>
    ''' Bound to CellDoubleClick, so a double-click anywhere in a cell opens editing.
    ''' </summary>
    Private Sub dg_goodsList_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_goodsList.CellDoubleClick
        editItem()
    End Sub

    Private Sub addNewGoodToCatalog()
        Using ngf As New frm_goodCard
            With ngf
                ' The search text is passed as the new name or barcode only when the grid is
                ' empty, so a search that found nothing can seed the new good; _goodId is given as
                ' -1.
                .newNameOrBarcode = If(dg_goodsList.RowCount = 0, txt_searchQuery.Text, String.Empty)
                ._goodId = -1
                ._authUserId = _authUserId
                ' A category is preselected only when exactly one category is checked in the
                ' filter.
                If checkedCategories.Count = 1 Then .selectedCategoryId = checkedCategories.First
                .ShowDialog()
            End With
        End Using
        ' The list is reloaded after the card closes, whether or not anything was saved.
        loadGoodsList()

        Return

    End Sub

    Private Sub printCatalog() Handles ПечатьToolStripMenuItem.Click
        Try

            ' Full group and goods lists are loaded once and used only to look up each row's
            ' units.
            Dim gr = tellavel.db.goodsAndCategories.groups.getGroupsList
            Dim gd = tellavel.db.goodsAndCategories.goods.getGoodsList(False)

            Dim dt = New DataTable("goods")
            ' Rows.Add below passes values by position, so its order must match these columns:
            ' nine strings, then seven decimals, then the photo. The cGoodCost value fills the
            ' "price" column.
            Dim strCollumn = {"barcode", "groupName", "name", "ext1", "ext2", "ext3", "ext4", "ext5", "units"}
            Dim numCollumn = {"stock", "price", "price1", "price2", "price3", "minStock", "inPrice"}
            For Each c In strCollumn
                dt.Columns.Add(c, GetType(String))
            Next
            For Each c In numCollumn
                dt.Columns.Add(c, GetType(Decimal))
            Next
            dt.Columns.Add("goodPhoto", GetType(Bitmap))

            For Each gdR As DataGridViewRow In dg_goodsList.Rows
                Dim goodId As Integer = gdR.Cells(cGoodId.Index).Value
                Dim barcode As String = gdR.Cells(cGoodBarcode.Index).Value
                Dim groupName As String = gdR.Cells(cGoodCategory.Index).Value
                Dim goodName As String = gdR.Cells(cGoodName.Index).Value
                Dim ext1 As String = gdR.Cells(cGoodExt1.Index).Value
                Dim ext2 As String = gdR.Cells(cGoodExt2.Index).Value
                Dim ext3 As String = gdR.Cells(cGoodExt3.Index).Value
                Dim ext4 As String = gdR.Cells(cGoodExt4.Index).Value
                Dim ext5 As String = gdR.Cells(cGoodExt5.Index).Value
                Dim stock As Decimal = gdR.Cells(cGoodCount.Index).Value
                Dim cost As Decimal = gdR.Cells(cGoodCost.Index).Value
                Dim price1 As Decimal = gdR.Cells(cGoodPrice1.Index).Value
                Dim price2 As Decimal = gdR.Cells(cGoodPrice2.Index).Value
                Dim price3 As Decimal = gdR.Cells(cGoodPrice3.Index).Value
                Dim minStock As Decimal = gdR.Cells(cGoodMinStock.Index).Value
                ' The purchase price is copied only when its column is visible, i.e. the user has
                ' the right; otherwise 0 goes to the report.
                Dim inPrice As Decimal = If(cGoodInPrice.Visible, gdR.Cells(cGoodInPrice.Index).Value, 0)

                Dim img = frm_goodImage.getGoodImage(goodId)
                ' Units stay "" when the good is not in the goods list, and become Nothing when
                ' its group id matches no group.
                Dim grId As Integer? = gd.SingleOrDefault(Function(t) t.id = goodId)?.groupId
                Dim units As String = ""
                If Not IsNothing(grId) Then
                    units = gr.FirstOrDefault(Function(t) t.id = grId)?.units
                End If

                dt.Rows.Add(barcode, groupName, goodName, ext1, ext2, ext3, ext4, ext5, units, stock, cost, price1, price2, price3, minStock, inPrice, img)

            Next

            Dim glPath As String = Funcs.Paths.AppDataPath & "\TemplatesFR\goodsCatalog"
            ' Templates are listed from the goodsCatalog folder under app data; an empty name
            ' exits without building a report.
            Dim selectedTemplateName = frm_selectFRtemplate._show(glPath)

            If selectedTemplateName.Length = 0 Then Exit Sub
            Dim eSet As New FastReport.EnvironmentSettings
            eSet.PreviewSettings.Buttons = FastReport.PreviewButtons.Print Or FastReport.PreviewButtons.Save Or FastReport.PreviewButtons.PageSetup
            eSet.PreviewSettings.ShowInTaskbar = True

            Using frt As New FastReport.Report
                With frt
                    .Load(glPath & "\" & selectedTemplateName)
                    ' The table is registered under the name "goods", the name templates use to
                    ' reach this data.
                    .RegisterData(dt, "goods")
                    printDocs.setReportCompanyInfo(frt)
                    .Show()
                    .Dispose()
                End With
            End Using
            Exit Sub

        Catch ex As Exception
            frm_errorMsg.error("Ошибка печати каталога товаров", ex)
        End Try
    End Sub

    Private Sub lbl_more_Click(sender As Object, e As EventArgs) Handles lbl_more.Click
        ' Names use N0, counts use 0.### and sums use N2. For example, a count of 12.5 shows as
        ' 12.5 and a count of 3 as 3, while 1234 names show with the culture's group separator,
        ' such as 1,234. Uslugs.names is added without a format.
        Dim mmm As String = _
                    "Товары" & vbNewLine & _
                    "Наименований: " & Goods.names.ToString("N0") & vbNewLine & _
                    "Кол-во: " & Goods.count.ToString("0.###") & vbNewLine & _
                    "На сумму: " & Goods.summ.ToString("N2") & vbNewLine & _
                    vbNewLine & _
                    "Услуги" & vbNewLine & _
                    "Наименований: " & Uslugs.names & vbNewLine & _
                    vbNewLine & _
                    "Составные части" & vbNewLine & _
                    "Наименований: " & Parts.names.ToString("N0") & vbNewLine & _
                    "Кол-во: " & Parts.count.ToString("0.###") & vbNewLine & _
                    "На сумму: " & Parts.summ.ToString("N2") & vbNewLine & vbNewLine & _
                    "Составные товары" & vbNewLine & _
                    "Наименований: " & Complects.names.ToString("N0") & vbNewLine & _
                    "Кол-во: " & Complects.count.ToString("0.###") & vbNewLine & _
                    "На сумму: " & Complects.summ.ToString("N2") & vbNewLine & vbNewLine & _
                    "Составные товары могут содержать товары, услуги и составные части, поэтому их количество не является реальным показателем наличия товаров!"

        MessageBox.Show(mmm, "Подробная информация", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#Region "Нажатие клавиш на форме"

    Private Sub frm_goodsCatalog_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' With Ctrl held, P prints, E edits, Delete deletes and Insert adds, using the same
            ' routines as the buttons and menu; without Ctrl, Escape closes the form.
            If e.Control Then
                Select Case e.KeyCode
                    Case Keys.P
                        printCatalog()
                    Case Keys.E
                        editItem()
                    Case Keys.Delete
                        deleteGoodsFromCatalog()
                    Case Keys.Insert
                        addNewGoodToCatalog()
                End Select
            Else
                Select Case e.KeyCode
                    Case Keys.F5
                    Case Keys.Escape
                        Me.Close()
                End Select
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка нажатия кнопки в каталоге", ex, False)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Each time this form becomes active, its search box is stored in Main.curBarcodeField.
    ''' </summary>
    Private Sub frm_goodsCatalog_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        'Прикрепляем
        Main.curBarcodeField = txt_searchQuery
    End Sub

    Private Sub txt_searchQuery_TextChanged(sender As Object, e As EventArgs) Handles txt_searchQuery.TextChanged
        keyDownTime = Now
    End Sub

#End Region
#End Region

    Private Sub cmd_copy_Click(sender As Object, e As EventArgs) Handles cmd_copy.Click
        Try
            ' Copying needs at least one selected row; the rights check is then made with the
            ' current _authUserId.
            If dg_goodsList.SelectedRows.Count = 0 Then
                MessageBox.Show("Для копирования необходимо выбрать хотя бы один товар.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.goods_add, _authUserId, False) = defs.authUserId_cancel Then Exit Sub

            Dim result = MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.хотитеСоздатьКопиюДля0ВыбранныхТоваров), dg_goodsList.SelectedRows.Count), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                Dim goodsForCopy(dg_goodsList.SelectedRows.Count - 1) As Integer
                Dim haveGift As Boolean = False

                ' For each selected good, the goods_type of its category is queried. A single gift
                ' certificate cancels the whole copy, so nothing is copied. A good with no
                ' matching category returns no row, and reading Rows(0) then throws into the catch
                ' below.
                For i As Integer = 0 To goodsForCopy.Length - 1
                    Dim goodId As Integer = dg_goodsList.SelectedRows(i).Cells(cGoodId.Index).Value
                    goodsForCopy(i) = goodId
                    Dim dt As DataSet = SQL.SQLSelect("SELECT gc.goods_type as goods_type FROM goodsCategories as gc, goods as g WHERE gc.id=g.group_id and g.id=" & goodId)
                    Dim goodsTypeid As Integer = dt.Tables(0).Rows(0).Item("goods_type")
                    If goodsTypeid = tellavel.db.goodsAndCategories.goodsTypes.certificates Then haveGift = True
                Next

                If haveGift Then
                    MessageBox.Show("Копии товаров не могут созданы, т.к. некоторые товары являются подарочными сертификатами, которые нельзя копировать. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    ' Home mode sends all ids to tellavelHome.copyGood, but only when remote
                    ' control is allowed; local mode creates the copies and reruns the search to
                    ' show them.
                    If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                        If Main.selectedPoint.remoteControl = False Then
                            MessageBox.Show("Для выбранной торговой точки отключено удаленное управление, действие не будет выполнено!", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Return
                        End If
                        tellavelHome.copyGood(goodsForCopy)
                    Else
                        createGoodCopy(goodsForCopy)
                        startSearch()
                    End If
                End If


            End If

            Return

        Catch ex As Exception
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка при создании копии товара", ex, True)
        End Try
    End Sub

End Class
End Namespace
