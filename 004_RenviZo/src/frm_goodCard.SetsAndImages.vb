' Code-behind for the good card form's bundle/modification list, category selection, tab layout
' and photo gallery. loadGoodsInSets fills dg_goodsInSet from the database,
' dg_goodsInSet_RowsAdded completes rows added through the search form, and reCalcGoodsInSet turns
' the visible rows into totals. Deleted rows of a saved good are only hidden, so hidden rows are
' left out of the totals. Choosing a category can change selectedGoodType, and correctFormForGroup
' then rebuilds the tabs. Photos live in a folder named after _goodId; loadImage lists them into
' imagesArray, which the arrow and delete buttons index through currentImageNum.
Imports System.IO
Imports RenviZo.Funcs

Namespace RenviZo
Partial Public Class frm_goodCard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the composition grid only for a saved good. Index 3 of cmo_setStatus loads
    ''' modification rows; any other index loads bundle rows.
    ''' </summary>
    Private Sub loadGoodsInSets()
        Try

            ' A new good has _goodId -1, so it has no stored composition to load.
            If _goodId > -1 Then
                If cmo_setStatus.SelectedIndex = 3 Then
                    'модификации товара

                    Dim modsTable As DataTable
                    ' Deleted modifications are excluded. Each row keeps its id in column 1 and
                    ' leaves column 0 empty.
                    modsTable = SQL.SQLSelect("SELECT gm.id, gm.name, gm.stock FROM goods_modifications as gm WHERE gm.is_deleted=0 and gm.good_id=" & _goodId).Tables(0)
                    For Each row As DataRow In modsTable.Rows
                        Dim modificationId As Integer = row("id")
                        Dim modificationName As String = row("name").ToString
                        Dim modificationCount As Decimal = row("stock")
                        ' Price, discount and sum are 0 and the stock goes into the count column,
                        ' so reCalcGoodsInSet would give these rows a sum of 0.
                        dg_goodsInSet.Rows.Add(Nothing, modificationId, modificationName, 0, 0, modificationCount, 0)
                    Next

                Else
                    ' Joins each bundle row to its good and the good's category, which supplies
                    ' the digits value that goes into the last column.
                    Dim goodsTable As DataTable = SQL.SQLSelect("SELECT gs.id, gs.good_id, g.name, g.price, gs.discount, gs.count, gc.digits " &
                                                        "FROM goods as g, good_sets as gs, goodsCategories as gc " &
                                                        "WHERE gs.parent_id=" & _goodId & " and gs.is_deleted =0 and g.id=gs.good_id and g.group_id=gc.id").Tables(0)

                    For Each row As DataRow In goodsTable.Rows
                        Dim setId As Integer = row(0)
                        Dim goodId As Integer = row(1)
                        Dim goodName As String = row(2).ToString
                        Dim goodPrice As Decimal = row(3)

                        Dim setDiscount As Decimal = row(4)
                        Dim setCount As Decimal = row(5)
                        Dim digits As Integer = row(6)

                        ' Column 1 holds the good_sets row id. Because it is filled here,
                        ' dg_goodsInSet_RowsAdded skips these rows and does not look them up
                        ' again.
                        dg_goodsInSet.Rows.Add(goodId, setId, goodName, goodPrice, setDiscount, setCount, 0, digits)
                        dg_goodsInSet.Rows(dg_goodsInSet.Rows.Count - 1).Cells(5).Style.Format = countFormat(15)
                    Next

                    ' Computes the row sums and totals once all rows are in. The modification
                    ' branch never calls it.
                    reCalcGoodsInSet()
                End If
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки состава товара", ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Writes a discounted sum into every row, but only visible rows count toward the totals. A
    ''' hidden row is one marked for deletion or rejected on add.
    ''' </summary>
    Private Sub reCalcGoodsInSet()
        Try

            Dim totalSumm As Decimal = 0
            Dim totalCount As Decimal
            Dim totalNames As Integer
            For Each row As DataGridViewRow In dg_goodsInSet.Rows
                Dim goodPrice As Decimal = row.Cells(3).Value
                Dim goodCount As Decimal = row.Cells(5).Value
                Dim goodDiscount As Decimal = row.Cells(4).Value

                ' Example: price 200, count 3, discount 10 gives (200*3)*(100-10)/100 = 540.
                Dim newGoodSumm As Decimal = (goodPrice * goodCount) * (100 - goodDiscount) / 100
                row.Cells(6).Value = newGoodSumm
                If row.Visible Then
                    totalCount += goodCount
                    totalSumm += newGoodSumm
                    totalNames += 1
                End If
            Next

            lbl_names.Text = totalNames.ToString("N0")
            ' Trim removes any blank that the literal space in the custom pattern may leave at the
            ' edge of the result.
            lbl_goods.Text = Trim(totalCount.ToString("# ##0.####"))
            lbl_summ.Text = totalSumm.ToString("N2")

            ' At status index 2, the good's own price follows the bundle total.
            If cmo_setStatus.SelectedIndex = 2 Then
                txt_price.Text = totalSumm.ToString("N2")
            End If

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при пересчете товаров в комплекте", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the chosen category to -1, the value this file uses for "none", before closing.
    ''' </summary>
    Private Sub cancelGoodCard() Handles cmd_cancel.Click
        selectedCategoryId = -1
        Close()
    End Sub
    ''' <summary>
    ''' Runs the category picker and applies the chosen category only after several checks pass.
    ''' Every rejected category leaves selectedCategoryId and selectedGoodType unchanged.
    ''' </summary>
    Private Sub cmdSelectGroup() Handles cmd_category.Click, LinkLabel1.Click
        Try
            frm_CategorySelect.ShowDialog()

            ' A cancelled or empty pick only resets the button caption. The category already
            ' chosen is kept.
            If frm_CategorySelect.SelectCategoryId = -1 Or frm_CategorySelect.Canceled Then
                cmd_category.Text = locate.getStr(locate.strs.выберите)

            Else

                Dim newCategoryId As Integer = frm_CategorySelect.SelectCategoryId

                ' Reads the category's goods_type. This assumes the id exists; otherwise Rows(0)
                ' throws and the error handler reports it.
                Dim newCategoryType As Integer = SQL.SQLSelect("SELECT gc.goods_type FROM goodsCategories as gc WHERE gc.id=" & newCategoryId).Tables(0).Rows(0)(0)
                ' A good whose set status index is above 0 cannot move to a category whose type is
                ' above 1.
                If newCategoryType > 1 And cmo_setStatus.SelectedIndex > 0 Then
                    MsgBox("Для товара установлен статус 'Комплект', данная категория не может быть комплектом. Выберите другую категорию или измените статус товара.")
                    Exit Sub
                End If

                ' Type-change checks apply only to saved goods; a new good may take any category
                ' that passes the checks above.
                Dim restrictChangeCategory As Boolean = False
                'проверяем изменение категории товара (товар/атрибут - модиф/комплект) не допускается
                If _goodId <> -1 Then
                    Select Case selectedGoodType
                        ' Types 0 and 1 may move anywhere except to a service or certificate
                        ' category.
                        Case 0, 1
                            Select Case newCategoryType
                                Case GoodTypes.service, GoodTypes.certificate
                                    restrictChangeCategory = True
                            End Select
                        Case GoodTypes.service, GoodTypes.certificate

                            ' A service or certificate good may only move to a category of the
                            ' same type.
                            restrictChangeCategory = selectedGoodType <> newCategoryType
                        ' Type 3 is blocked only when the target is a certificate category.
                        Case 3
                            If newCategoryType <> GoodTypes.certificate Then

                            Else
                                restrictChangeCategory = True
                            End If
                        ' Alcohol, beer and tobacco goods may only move among those three types.
                        Case GoodTypes.alcohol, GoodTypes.beer, GoodTypes.tobacco
                            Select Case newCategoryType
                                Case GoodTypes.alcohol, GoodTypes.beer, GoodTypes.tobacco  'других вариантов здесь нет, только историческая причина

                                Case Else
                                    restrictChangeCategory = True
                            End Select

                    End Select

                End If

                If restrictChangeCategory Then
                    MessageBox.Show("Нельзя изменить категорию на выбранную, т.к. товар относится к другому типу.",
                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' When the card was opened from a waybill, service and certificate categories are
                ' refused, because those goods cannot go on a waybill.
                If fromWaybill Then
                    If newCategoryType = GoodTypes.service Or newCategoryType = GoodTypes.certificate Then
                        MessageBox.Show("Выбранная категория имеeт тип товаров, которые нельзя добавлять в накладную.",
                                "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End If

                selectedCategoryId = newCategoryId

                cmd_category.Text = goodGroupName(selectedCategoryId)

                ' The tabs are rebuilt only when the type actually changes, so picking another
                ' category of the same type keeps the current layout.
                If selectedGoodType <> newCategoryType Then

                    selectedGoodType = newCategoryType

                    correctFormForGroup()
                End If

                ' Stock cannot be edited for type 2.
                txt_stock.Enabled = selectedGoodType <> 2
            End If

        Catch ex As Exception
            Dim errorText As String = "Ошибка при изменении категории"
            frm_errorMsg.error(errorText, ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every tab page and re-adds only those that fit selectedGoodType, in the listed
    ''' order.
    ''' </summary>
    Private Sub correctFormForGroup()
        Try
            ' The pages are copied to a list first so the TabPages collection is not changed while
            ' it is being enumerated.
            Dim allPages As New List(Of TabPage)
            For Each page As TabPage In tab_goodParamets.TabPages
                allPages.Add(page)
            Next
            ' Clears the selection before the pages are removed.
            tab_goodParamets.SelectedTab = Nothing
            For Each page As TabPage In allPages
                Debug.WriteLine("page: " & page.Text)
                tab_goodParamets.TabPages.Remove(page)
            Next

            Dim pagesToShow() As TabPage = New TabPage() {}
            Select Case selectedGoodType
                ' With no category chosen, no pages are added, and the panel switch below shows
                ' panel_nonGroup instead.
                Case -1
                    'группа не выбрана, ничего не показываем
                Case 2, 3
                    pagesToShow = {page_main, page_advInfo, page_images, page_history} 'комплект и модификация
                    txt_name.ReadOnly = False
                Case GoodTypes.alcohol, GoodTypes.beer, GoodTypes.tobacco
                    pagesToShow = {page_main, page_advInfo, page_images, page_alcohol, page_history} 'алкоголь товар, бар-товар и табачная продукция
                    txt_name.ReadOnly = False
                    ' The draft-beer captions are set only here; no other branch sets these labels
                    ' back.
                    If CyvaZa.main.egais.stockDraftBeerInDal And selectedGoodType = GoodTypes.beer Then
                        lbl_price.Text = "Цена (за 1 литр)"
                        lbl_stock.Text = "В наличии (х10 л)"
                        lbl_inPrice.Text = "Закупочная (за 10 л)"
                    End If
                Case GoodTypes.certificate
                    pagesToShow = {page_certificate, page_history}
                    txt_name.ReadOnly = True
                    ' A certificate's name is built from the nominal field and locked against
                    ' editing.
                    txt_name.Text = "Подарочный сертификат " & txt_certNominal.Text
                Case Else
                    pagesToShow = {page_main, page_advInfo, page_images, page_goodSet, page_history} 'основной тип
                    txt_name.ReadOnly = False
            End Select

            If selectedGoodType = -1 Then
                panel_paramets.Visible = False
                panel_nonGroup.Visible = True
            Else
                panel_paramets.Visible = True
                panel_nonGroup.Visible = False
            End If

            For Each page As TabPage In pagesToShow
                tab_goodParamets.TabPages.Add(page)
            Next

        Catch ex As Exception
            Dim errorText As String = "Ошибка подготовки формы "
            frm_errorMsg.error(errorText, ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Copies a chosen picture into the good's photo folder, then reloads the gallery.
    ''' </summary>
    Private Sub cmd_addImge_Click(sender As Object, e As EventArgs) Handles cmd_addImge.Click
        Try

            Dim fileDialog As New OpenFileDialog
            With fileDialog
                .Title = "Выберите изображение"
                .Filter = "Изображение|*.jpg;*.png;*.bmp;*.jpeg"
                .FileName = String.Empty
                .ShowDialog()
            End With

            ' The folder is created even when the dialog is cancelled.
            Dim photoDirectory As String = CyvaZa.main.goodsPhotosPath & "\" & _goodId
            If Not IO.Directory.Exists(photoDirectory) Then
                IO.Directory.CreateDirectory(photoDirectory)
            End If

            ' An empty FileName means the dialog was closed without a choice, so nothing is
            ' copied.
            If fileDialog.FileName.Length > 0 Then
                Dim extension As String = FileIO.FileSystem.GetFileInfo(fileDialog.SafeFileName).Extension
                ' The new name is a 14-digit year-to-second timestamp plus the original extension.
                ' Two adds within the same second give the same name, and the overwrite flag below
                ' makes the second copy replace the first.
                Dim newFileName As String = Now.ToString("yyyyMMddHHmmss") & extension
                IO.File.Copy(fileDialog.FileName, photoDirectory & "\" & newFileName, True)
            End If

            loadImage()

        Catch ex As Exception
            Dim errorText As String = "Ошибка при нажатии кнопки добавления изображения"
            frm_errorMsg.error(errorText, ex, True)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds imagesArray from the good's photo folder and shows the first picture.
    ''' </summary>
    Private Sub loadImage()
        Try

            Dim photoPaht As String = CyvaZa.main.goodsPhotosPath & "\" & _goodId & "\"

            Debug.WriteLine("photoPaht:" & photoPaht)

            ' If the folder cannot be found or created, an error box is shown and the gallery is
            ' left as it was.
            If Not fileSystem.exitsOrCreateDirectory(photoPaht) Then
                MessageBox.Show("Не удалось загрузить фото для товаров, возможно, неверно указан путь к папке с фотографиями. " & vbNewLine & vbNewLine & "Проверьте настройки или обратитесь в техническую поддержку.", "TELLAVEL.Market" & " - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Resets the array and the position before refilling, so arrow navigation starts at
            ' the first image.
            ReDim imagesArray(0)
            currentImageNum = 0

            Dim imageNum = -1
            ' The extension filter is case-insensitive through ToLower and matches the name ending
            ' only, without a dot.
            For Each fileName As String In Directory.GetFiles(photoPaht, "*.*", SearchOption.TopDirectoryOnly).Where(Function(fileName1 As String) fileName1.ToLower.EndsWith("jpg") Or fileName1.ToLower.EndsWith("png") Or fileName1.ToLower.EndsWith("bmp") Or fileName1.ToLower.EndsWith("jpeg"))
                imageNum += 1
                ReDim Preserve imagesArray(imageNum)
                imagesArray(imageNum) = fileName
            Next

            If imagesArray.Length > 0 Then
                goodPicture.ImageLocation = imagesArray(0)
            End If

        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при загрузке изображений для товара")
            ZidiumHelper.sendError(ex, "Ошибка при загрузке изображений для товара")
        End Try
    End Sub

    ''' <summary>
    ''' Steps forward one image. At the end the counter is stepped back: with 3 images at index 2, a
    ''' click moves to 3, fails the length check and returns to 2.
    ''' </summary>
    Private Sub cmd_imageRigth_Click(sender As Object, e As EventArgs) Handles cmd_imageRigth.Click
        Try
            currentImageNum += 1
            If imagesArray.Length > currentImageNum Then
                goodPicture.ImageLocation = imagesArray(currentImageNum)
            Else
                currentImageNum -= 1
            End If
        Catch ex As Exception
            Nlogger.Error(ex)
            ZidiumHelper.sendError(ex, "Ошибка смены фото в карточке товара")
        End Try
    End Sub
    Private Sub cmd_imageLeft_Click(sender As Object, e As EventArgs) Handles cmd_imageLeft.Click
        Try
            ' At the first image the click does nothing, so the index never goes below 0.
            If currentImageNum = 0 Then Exit Sub
            currentImageNum -= 1
            goodPicture.ImageLocation = imagesArray(currentImageNum)

        Catch ex As Exception
            Nlogger.Error(ex)
            ZidiumHelper.sendError(ex, "Ошибка смены фото в карточке товара")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the currently shown image file after confirmation. The gallery is reloaded whatever
    ''' the answer.
    ''' </summary>
    Private Sub cmd_deleteImage_Click(sender As Object, e As EventArgs) Handles cmd_deleteImage.Click
        Try
            Dim answer As DialogResult = MessageBox.Show("Вы уверены, что хотите удалить текущее изображение?", "TELLAVEL.Market",
                                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If answer = DialogResult.Yes Then

                Dim fileName As String = imagesArray(currentImageNum)
                If Not IO.File.Exists(fileName) Then
                    MessageBox.Show("Файл не найден.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    ' The file is checked with isFileFree before deleting; if that check fails,
                    ' the user is told the file is in use by another process.
                    If isFileFree(fileName) Then
                        IO.File.Delete(fileName)
                    Else
                        MessageBox.Show("Изображение не удалось удалить, т.к. файл занят другим процессом. " & vbNewLine & vbNewLine & "Перезапутите программу и попробуйте еще раз.", "TELLAVEL.Market" & " - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
            loadImage()
        Catch ex As Exception
            Dim errorText As String = "Ошибка удаления изображения для товара"
            frm_errorMsg.error(errorText, ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' Adds to the composition. In modification mode a new modification is entered on its own form;
    ''' otherwise goods are picked through the search form, which is given the grid.
    ''' </summary>
    Private Sub cmd_addToSet_Click(sender As Object, e As EventArgs) Handles cmd_addToSet.Click
        Try
            If cmo_setStatus.SelectedIndex = 3 Then
                'модификации
                Dim formModif As New frm_modificationCard
                Dim mod1 As New frm_modificationCard.modification
                If formModif._show(mod1) Then
                    If Not IsNothing(mod1) Then
                        ' Id -1 in column 1 marks a modification not yet in the database.
                        dg_goodsInSet.Rows.Add(Nothing, -1, mod1.name, 0, 0, mod1.stock, 0)
                    End If
                End If

            Else
                'комплекты
                frm_goodsSearch._showMe(dg_goodsInSet, "", False, True, True, False, False, False, -1, Nothing)
                ' Goods added by the search form are completed in dg_goodsInSet_RowsAdded.
                ' Recalculating here brings the totals up to date.
                reCalcGoodsInSet()
            End If
        Catch ex As Exception
            Dim errorText As String = "Ошибка добавления товара в состав"
            frm_errorMsg.error(errorText, ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Completes a bundle row just added by the search form, or hides it if it is not allowed.
    ''' Modification rows are not checked.
    ''' </summary>
    Private Sub dg_goodsInSet_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dg_goodsInSet.RowsAdded
        Try
            If cmo_setStatus.SelectedIndex = 3 Then
                'для модификаций не проверяем, там добавление возможно только вручную
            Else
                ' Uses the last row as the new one.
                Dim newRowIndex As Integer = dg_goodsInSet.Rows.Count - 1
                Dim newGoodId As Integer = dg_goodsInSet.Rows(newRowIndex).Cells(0).Value

                ' A good cannot contain itself. The row is hidden rather than removed, so the
                ' totals ignore it.
                If newGoodId = _goodId Then
                    MessageBox.Show("Нельзя добавить товар в состав самого себя.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    dg_goodsInSet.Rows(newRowIndex).Visible = False
                    Exit Sub
                End If

                ' Only rows with no good_sets id are filled in; rows from loadGoodsInSets already
                ' carry one.
                If IsNothing(dg_goodsInSet.Rows(newRowIndex).Cells(1).Value) Then

                    'берет только последнего добавленного
                    Dim goodInSetInfo As DataTable = SQL.SQLSelect("SELECT g.name, g.price, g.set_status, gc.digits  FROM goods as g, goodsCategories as gc WHERE g.group_id=gc.id and g.id=" & newGoodId).Tables(0)
                    Dim newGoodSetStatus As Integer = goodInSetInfo.Rows(0)(2)
                    ' A good with set status above 0 cannot go inside a bundle.
                    If newGoodSetStatus > 0 Then
                        MsgBox("Нельзя добавить составной товар в набор")
                        dg_goodsInSet.Rows(newRowIndex).Visible = False
                        Exit Sub
                    End If

                    Dim newGoodName As String = goodInSetInfo.Rows(0)(0).ToString
                    Dim newGoodPrice As Decimal = goodInSetInfo.Rows(0)(1)
                    Dim newGoodDigits As Integer = goodInSetInfo.Rows(0)(3)

                    With dg_goodsInSet.Rows(newRowIndex)
                        .Cells(cGoodName.Index).Value = newGoodName
                        .Cells(cGoodPrice.Index).Value = newGoodPrice
                        .Cells(cGoodDiscount.Index).Value = 0
                        ' New rows start with count 1, discount 0 and sum equal to the price.
                        .Cells(cGoodCount.Index).Value = 1
                        .Cells(cGoodCount.Index).Style.Format = countFormat(15)
                        .Cells(cGoodSumm.Index).Value = newGoodPrice
                        .Cells(cDigits.Index).Value = newGoodDigits
                    End With


                    ' Green text marks rows added to a saved good.
                    If _goodId <> -1 Then 'для нового товара не делаем
                        For Each cell As DataGridViewCell In dg_goodsInSet.Rows(newRowIndex).Cells
                            cell.Style.ForeColor = Color.Green
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            Dim errorText As String = "Ошибка добавления товара в список составного товара"
            frm_errorMsg.error(errorText, ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the selected rows for a new good. For a saved good it only hides them, and hidden
    ''' rows drop out of the totals.
    ''' </summary>
    Private Sub cmd_deleteFromSet_Click(sender As Object, e As EventArgs) Handles cmd_deleteFromSet.Click
        Try
            If dg_goodsInSet.SelectedRows.Count = 0 Then
                MsgBox("Должен быть выбран хотя бы один товар для удаления")
                Exit Sub
            Else
                Dim answer As Integer = MessageBox.Show("Удалить товар из комплекта?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If answer = DialogResult.Yes Then
                    For Each row As DataGridViewRow In dg_goodsInSet.SelectedRows
                        'помечаем на удаление только те, которые уже имеются в базе
                        'те, которые только откроются, удаляем из таблицы
                        If _goodId = -1 Then
                            dg_goodsInSet.Rows.Remove(row)
                        Else
                            row.Visible = False
                        End If
                    Next
                    reCalcGoodsInSet()
                End If
            End If
        Catch ex As Exception
            Dim errorText As String = "Ошибка удаления товара из списка состава"
            frm_errorMsg.error(errorText, ex, True)
        End Try
    End Sub

End Class
End Namespace
