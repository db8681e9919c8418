Namespace RenviZo
Partial Public Class frm_goodsCatalog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each listed good inside one SQL transaction: its goods row, its non-deleted set
    ''' lines, its non-deleted modifications, its first alcohol row and its photo folder. It returns
    ''' a table pairing each source id with its copy id, in the order of goodIds; a repeated id is
    ''' copied twice. Any exception calls SQLrollback, shows the error and returns Nothing, so
    ''' callers must check for Nothing before reading the map.
    ''' </summary>
    Public Function createGoodCopy(goodIds As Integer()) As DataTable

        Try
            Dim imgPath = CyvaZa.main.goodsPhotosPath

            Dim copyIds As New DataTable
            copyIds.Columns.Add("oldId", GetType(Int32))
            copyIds.Columns.Add("copyId", GetType(Int32))


            SQL.SQLbegin()

            For Each gId In goodIds

                ' Rows(0) throws when no goods row has this id, which sends the whole copy to the
                ' catch path.
                Dim g = SQL.SQLSelect("SELECT group_id, barcode, name, price, price1, price2, price3, priceC, minimum_stock, ext1, ext2, ext3, ext4, ext5, comment, set_status, price4, price5 FROM goods WHERE id=" & gId).Tables(0).Rows(0)

                ' The numeric fields and barcode are converted directly and must not be NULL, or
                ' the conversion throws; only name, ext1 to ext5 and comment go through
                ' ToType.str.
                Dim grId As Integer = g("group_id")
                Dim barcode As String = g("barcode")
                Dim NameVal As String = ToType.str(g("Name"))
                Dim price0 As Decimal = g("price")
                Dim price1 As Decimal = g("price1")
                Dim price2 As Decimal = g("price2")
                Dim price3 As Decimal = g("price3")
                Dim price4 As Decimal = g("price4")
                Dim price5 As Decimal = g("price5")
                Dim priceC As Decimal = g("priceC")
                Dim minimum_stock As Decimal = g("minimum_stock")
                Dim ext1 As String = ToType.str(g("ext1"))
                Dim ext2 As String = ToType.str(g("ext2"))
                Dim ext3 As String = ToType.str(g("ext3"))
                Dim ext4 As String = ToType.str(g("ext4"))
                Dim ext5 As String = ToType.str(g("ext5"))
                Dim comment As String = ToType.str(g("comment"))
                Dim set_status As Integer = g("set_status")


                ' The copy keeps the source barcode, name, prices and set status, but stock and
                ' is_deleted are written as 0, so it starts with no stock and is not deleted.
                SQL.SQLInsertUpdate("INSERT INTO goods (group_id, barcode, name, price, price1, price2, price3, priceC, minimum_stock, ext1, ext2, ext3, ext4, ext5, comment, set_status, stock, is_deleted, price4, price5) VALUES ('" & grId & "','" & TextSQL(barcode) & "', '" & TextSQL(NameVal) & "', '" & SummSQL(price0) & "', '" & SummSQL(price1) & "','" & SummSQL(Price2) & "', '" & SummSQL(price3) & "', '" & SummSQL(priceC) & "','" & SummSQL(minimum_stock) & "', '" & TextSQL(ext1) & "','" & TextSQL(ext2) & "','" & TextSQL(ext3) & "','" & TextSQL(ext4) & "','" & TextSQL(ext5) & "', '" & TextSQL(comment) & "', '" & set_status & "', '0', '0', '" & SummSQL(price4) & "', '" & SummSQL(price5) & "' ) ", doAddToSyncroQueue:=True)


                ' The new id is read back as the largest id in goods, so this relies on the insert
                ' just made holding the highest id.
                Dim newGoodId As Integer = SQL.SQLSelect("SELECT id FROM goods ORDER by id DESC  LIMIT 1 ").Tables(0).Rows(0)(0)
                Debug.WriteLine("newgoodId =" & newGoodId)

                ' One map row is added per copied good, after its goods row exists and before its
                ' dependent rows are copied.
                copyIds.Rows.Add(gId, newGoodId)

                ' Set lines get the copy as parent_id, but good_id still names the original
                ' components, so both goods share the same members. Deleted lines are skipped.
                Dim setsList As DataTable = SQL.SQLSelect("SELECT good_id, count, discount FROM good_sets WHERE parent_id=" & gId & " and is_deleted=0").Tables(0)
                For Each srow As DataRow In setsList.Rows

                    Dim goodId As Integer = srow("good_id")
                    Dim count As Decimal = srow("count")
                    Dim discount As Decimal = srow("discount")

                    SQL.SQLInsertUpdate("INSERT INTO good_sets (parent_id, good_id, count, discount, is_deleted) VALUES ('" & newGoodId & "', '" & goodId & "', '" & SummSQL(count) & "','" & SummSQL(discount) & "','0')", doAddToSyncroQueue:=True)
                Next

                Dim goodMods As DataTable = SQL.SQLSelect("SELECT name FROM goods_modifications WHERE good_id=" & gId & " and is_deleted=0").Tables(0)
                For Each modrow As DataRow In goodMods.Rows
                    Dim modName As String = modrow("name").ToString
                    ' Only the modification name is carried over; is_deleted is not written here.
                    SQL.SQLInsertUpdate("INSERT INTO goods_modifications (good_id, name) VALUES ('" & newGoodId & "', '" & TextSQL(modName) & "')", doAddToSyncroQueue:=True)
                Next


                Dim alcoholTable As DataTable = SQL.SQLSelect("SELECT code as code, size as size, alcCode as alcCode FROM alcohol_goods WHERE good_id=" & gId).Tables(0)
                ' Only the first alcohol row of the source is copied, and only if one exists.
                If alcoholTable.Rows.Count > 0 Then
                    Dim alcCode As Int32 = alcoholTable.Rows(0)("code")
                    Dim alcSize As Decimal = alcoholTable.Rows(0)("size")
                    Dim alcoholCode As String = alcoholTable.Rows(0)("alcCode").ToString
                    SQL.SQLInsertUpdate("INSERT INTO alcohol_goods (code, size, alcCode, good_id) VALUES ('" & alcCode & "', '" & SummSQL(alcSize) & "', '" & TextSQL(alcoholCode) & "', '" & newGoodId & "')", doAddToSyncroQueue:=True)
                End If

                ' The photo copy has its own Try, so a failed folder copy is only logged and does
                ' not stop the database copy. Photos live in a folder named by good id under
                ' goodsPhotosPath, and existing files in the target are not overwritten.
                Try
                    Dim oldGoodimgPath = imgPath & "\" & gId
                    If IO.Directory.Exists(oldGoodimgPath) Then
                        My.Computer.FileSystem.CopyDirectory(oldGoodimgPath, imgPath & "\" & newGoodId, overwrite:=False)
                    End If
                Catch ex As Exception
                    Nlogger.Error(ex, "Ошибка при копировании изображений для копии товара")
                End Try

            Next
            ' The commit comes only after every listed good has been copied.
            SQL.SQlcommit()

            Return copyIds

        Catch ex As Exception
            SQL.SQLrollback()
            frm_errorMsg.error("Ошибка при создании копии товара", ex, True)
            Return Nothing
        End Try

    End Function


    Private Sub frm_goodsCatalog_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Only goods with is_deleted = 0 are counted, so a catalog holding only deleted goods
        ' still shows the add tip.
        Dim goodsTable As DataTable = SQL.SQLSelect("SELECT id FROM goods WHERE is_deleted = 0").Tables(0)
        If goodsTable.Rows.Count = 0 Then
            showTip("Добавьте товар", "У Вас нет товаров. Нажмите, чтобы добавить первый.", cmd_add, ToolTipIcon.Info, True, TipPosition.bottom)
        End If
    End Sub

    ''' <summary>
    ''' The hover handlers below each show a bottom-anchored info tip over their own control.
    ''' </summary>
    Private Sub cmd_search_MouseHover(sender As Object, e As EventArgs) Handles cmd_search.MouseHover
        showTip("Поиск товаров", "Нажмите, чтобы увидеть опции для поиска и фильтрации товаров.", cmd_search, ToolTipIcon.Info, True, TipPosition.bottom)
    End Sub

    Private Sub cmd_add_MouseHover(sender As Object, e As EventArgs) Handles cmd_add.MouseHover
        showTip("Добавить товар", "Нажмите, чтобы добавить товар в каталог." & vbNewLine &
                "Можно добавлять товары вручную или загрузить из Excel.", cmd_add, ToolTipIcon.Info, True, TipPosition.bottom)
    End Sub
    Private Sub cmd_edit_MouseHover(sender As Object, e As EventArgs) Handles cmd_edit.MouseHover
        showTip("Редактировать товар", "Нажмите, чтобы открыть карточку товара для редактирования." & vbNewLine &
                "В карточке товара можно указать все параметры и свойства.", cmd_edit, ToolTipIcon.Info, True, TipPosition.bottom)
    End Sub
    Private Sub cmd_copy_MouseHover(sender As Object, e As EventArgs) Handles cmd_copy.MouseHover
        showTip("Копия товара", "Нажмите, чтобы создать копию товара." & vbNewLine &
                "При копировании будет создан аналогичный товар с сохранением всех свойств.", cmd_copy, ToolTipIcon.Info, True, TipPosition.bottom)
    End Sub
    Private Sub cmd_delete_MouseHover(sender As Object, e As EventArgs) Handles cmd_delete.MouseHover
        showTip("Удалить товары", "Нажмите, чтобы удалить один или несколько выбранных товаров." & vbNewLine &
                "При удалении товара история его движения будет сохранена.", cmd_delete, ToolTipIcon.Info, True, TipPosition.bottom)
    End Sub
    Private Sub cmd_goodsGroups_MouseHover(sender As Object, e As EventArgs) Handles cmd_goodsGroups.MouseHover
        showTip("Категории товаров", "Нажмите, чтобы выбрать те категории товаров, которые вы хотите видеть в списке.", cmd_goodsGroups, ToolTipIcon.Info, True, TipPosition.bottom)
    End Sub
    Private Sub chk_downOfMinimum_MouseHover(sender As Object, e As EventArgs) Handles chk_downOfMinimum.MouseHover
        showTip("Меньше минимального остатка", "Включите опцию, чтобы увидеть те товары, которых меньше указанного Вами минимального остатка." & vbNewLine &
                "Минимальный остаток можно указать в карточке товара.", chk_downOfMinimum, ToolTipIcon.Info, True, TipPosition.bottom)
    End Sub
    Private Sub txt_searchQuery_MouseHover(sender As Object, e As EventArgs) Handles txt_searchQuery.MouseHover
        showTip("Поиск товара", "Введите название, штрих-код или дополнительную информацию о товаре." & vbNewLine &
                "Для поиска по доп. полям должны быть включены соответствующие опции", txt_searchQuery, ToolTipIcon.Info, True, TipPosition.bottom)
    End Sub


    Private Sub chk_downOfMinimum_CheckedChanged(sender As Object, e As EventArgs) Handles chk_downOfMinimum.CheckedChanged
    End Sub

    Private Sub ЗагрузитьИзExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ЗагрузитьИзExcelToolStripMenuItem.Click
        ' In home work mode the Excel import is refused; otherwise the list is reloaded after the
        ' import dialog closes.
        If CyvaZa.main.workMode = CyvaZa.workModes.home Then
            MessageBox.Show("Выполнение этого действия в режиме ""Дом\Офис"" недоступно. ", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        frm_goodsAddToCatalogFromExcel.ShowDialog()
        loadGoodsList()
    End Sub

    Private Sub cmd_supplier_Click(sender As Object, e As EventArgs) Handles cmd_supplier.Click
        Try
            frm_suppliersSelect.ShowDialog()
            ' A value of -1 means no supplier filter. loadGoodsList reads selectedSupplier to add
            ' the waybill joins and DISTINCT.
            selectedSupplier = frm_suppliersSelect.selectedSupplierId
            If selectedSupplier = -1 Then
                cmd_supplier.Text = locate.getStr(locate.strs.всеПоставщики)
            Else
                ' Rows(0) throws if the supplier id is not found, which the catch reports as an
                ' error.
                Dim supl = SQL.SQLSelect("SELECT short_name FROM suppliers WHERE id='" & selectedSupplier & "'").Tables(0).Rows(0)(0).ToString
                cmd_supplier.Text = supl
            End If
            loadGoodsList()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при выборе поставщика в каталоге", ex, True)
        End Try
    End Sub

    Private Sub cmd_clearSearch_Click(sender As Object, e As EventArgs) Handles cmd_clearSearch.Click
        txt_searchQuery.Clear()
        ' keyDownTime is set a year back before Timer1_Tick runs, so the timer handler sees the
        ' last key press as long past.
        keyDownTime = Now.AddYears(-1)
        Timer1_Tick(Nothing, Nothing)
        txt_searchQuery.Select()
    End Sub

    Private Sub СохранитьВToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СохранитьВToolStripMenuItem.Click
        Call exportData.dataGridViewToFile(dg_goodsList)
    End Sub

    Private Sub miToLabelScale_Click(sender As Object, e As EventArgs) Handles miToLabelScale.Click
        Try
            ' The scale must initialise before the user is asked, so a failed connection ends the
            ' upload with no query run.
            If Not labelScales.initializeScale Then
                MessageBox.Show("Не удалось подключиться к весам", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Nlogger.Debug("Не удалось инициализировать этикеточные весы")
                Exit Sub
            End If

            If MessageBox.Show("Загрузить информацию о весовых товаров в весы с печатью этикеток?", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub


            Dim barcodePrefix As String = CyvaZa.devices.barcodeScaner.weightBarcodePrefix
            ' Only weight goods (goods_type = 1) whose barcode starts with the scanner's weight
            ' prefix are sent. The prefix passes through TextSQL because it goes into the LIKE
            ' pattern.
            Dim goods As DataTable = SQL.SQLSelect("SELECT barcode as barcode, name as name, price as price FROM active_goods as ag WHERE ag.goods_type=1 and barcode like '" & TextSQL(barcodePrefix) & "%'").Tables(0)

            Dim shScale As Object = main.devices.shtrihMlabelScale
            Dim UploadCount As Integer = 0

            For Each row As DataRow In goods.Rows
                Dim scaleBarcode As String = row("barcode").ToString
                If isCorrectBarcode(scaleBarcode) Then
                    ' Mid is one-based, so characters 3 to 7 form the PLU, e.g. barcode
                    ' 2112345000017 gives "12345" and PLU 12345. The same number is used as both
                    ' PLU number and item code.
                    Dim plu As Integer = Mid(scaleBarcode, 3, 5)
                    Dim name As String = row("name").ToString
                    Dim price As Decimal = row("price")
                    shScale.PLUNumber = plu
                    shScale.Price = price
                    shScale.NameFirst = name
                    shScale.ItemCode = plu
                    ' shScale is declared As Object, so these members are late-bound. A non-zero
                    ' SetPLUData result is logged and not counted, so the notification shows only
                    ' successful uploads.
                    If shScale.SetPLUData <> 0 Then
                        Nlogger.Error("Ошибка загрузки товара: " & shScale.ResultCodeDescription.ToString)
                    Else
                        UploadCount += 1
                    End If
                End If
            Next

            shScale.disconnect()

            showNotification("Загрузка завершена", "В весы успешно загружено " & UploadCount & " записей о товарах.", 10, False)


        Catch ex As Exception
            frm_errorMsg.error("Ошибка выгрузки товаров в этикеточные весы", ex, True)
        End Try

    End Sub


    Private Sub dg_goodsList_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_goodsList.CellContentClick
        ' Header clicks have RowIndex -1 and are ignored; only the image column opens the photo
        ' form, for that row's id.
        If e.RowIndex > -1 Then
            If e.ColumnIndex = cGoodImage.Index Then
                Dim photosForm As New frm_goodImage()
                photosForm._show(dg_goodsList.Rows(e.RowIndex).Cells(cGoodId.Index).Value)
            End If
        End If
    End Sub


    Private Sub startSearch(sender As Object, e As EventArgs) Handles r_usualSearch.Click, r_fullSearch.Click,
                    chk_searchInName.Click, chk_searchInBarcode.Click,
                    chk_ext1.Click, chk_ext2.Click, chk_ext3.Click, chk_ext4.Click, chk_ext5.Click,
                chk_nameWithErrors.Click, chk_downOfMinimum.Click, chk_searchInId.Click
    End Sub


    Private Sub dg_goodsList_Sorted(sender As Object, e As EventArgs) Handles dg_goodsList.Sorted
        ' The saved sort is what loadGoodsList picks up through SortedColumn and SortOrder when it
        ' builds ORDER BY.
        formsDesign.saveSort(Me, dg_goodsList, "")
    End Sub

    ''' <summary>
    ''' Stopped means no loader thread is running. Running is set by loadGoodsList just before it
    ''' starts the thread. Canceled asks the running loader to exit, and the loader sets Stopped
    ''' when it does.
    ''' </summary>
    Private Enum asyncLoadStates
        Stopped
        Running
        Canceled
    End Enum

    Private Sub frm_goodsCatalog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Setting Canceled makes the loader thread leave at its next check. DoEvents lets queued
        ' UI calls run, and the pause gives the worker time to see the flag. The loader also
        ' catches ObjectDisposedException if it reaches a control the closing form has already
        ' disposed.
        asyncLoadState = asyncLoadStates.Canceled
        Timer1.Stop()
        Application.DoEvents()
        GC.Collect()
        System.Threading.Thread.Sleep(300)
    End Sub

    ''' <summary>
    ''' These structures hold only Shared fields, so each acts as one global set of totals for every
    ''' instance of the form. resetSummsAndCount zeroes them before each load, and the loader only
    ''' adds to them.
    ''' </summary>
    Public Structure Parts
        Public Shared inSumm As Decimal
        Public Shared summ As Decimal
        Public Shared names As Integer
        Public Shared count As Decimal
    End Structure


    ''' <summary>
    ''' Goods totals are the only ones written to the status labels; inSumm adds the in-price times
    ''' stock.
    ''' </summary>
    Public Structure Goods
        Public Shared inSumm As Decimal
        Public Shared summ As Decimal
        Public Shared names As Integer
        Public Shared count As Decimal
    End Structure

    Public Structure AlcoholRazliv
        Public Shared summ As Decimal
        Public Shared names As Integer
        Public Shared count As Decimal
    End Structure

    Public Structure AlcoholShtuk
        Public Shared summ As Decimal
        Public Shared names As Integer
        Public Shared count As Decimal
    End Structure

    ''' <summary>
    ''' For services the loader only adds to names; count and summ are reset but never increased.
    ''' </summary>
    Public Structure Uslugs
        Public Shared summ As Decimal
        Public Shared names As Integer
        Public Shared count As Decimal
    End Structure
    ''' <summary>
    ''' Every good whose set status is neither single nor assortment is added here, whatever its
    ''' goods type.
    ''' </summary>
    Public Structure Complects
        Public Shared summ As Decimal
        Public Shared names As Integer
        Public Shared count As Decimal
    End Structure

End Class
End Namespace
