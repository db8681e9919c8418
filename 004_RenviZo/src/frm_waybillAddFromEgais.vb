' Shows a modal dialog that copies the goods of a chosen egais waybill into the goods grid of an
' open waybill card. The caller passes both objects to _show, which blocks on ShowDialog and
' returns True only when loadWaybillFromEgais finished and cleared isCancel. The user must first
' pick a category whose goods type is one of the alcohol types. Goods with no stored match get
' that category and a new barcode, while matched goods keep their stored barcode and category.
' Prices come either from the stored good or from the waybill price times a coefficient.
Namespace RenviZo
Public Class frm_waybillAddFromEgais

    Private selectedWaybill As New entity.egais.waybill
    Private waybillForm As frm_waybillCard

    ''' <summary>
    ''' A value of -1 means no category has been chosen, and checkParametrs blocks loading while it
    ''' stays -1.
    ''' </summary>
    Private selectedGroupId As Integer = -1
    Private selectedGroupName As String
    ''' <summary>
    ''' Set to True on every _show call and cleared only after a successful load, so a cancel, a
    ''' window close or a failed load all make _show return False.
    ''' </summary>
    Private isCancel As Boolean

    Public Function _show(ByVal waybill As entity.egais.waybill, ByVal waybillForm As frm_waybillCard) As Boolean
        isCancel = True
        Me.selectedWaybill = waybill
        Me.waybillForm = waybillForm
        Me.ShowDialog()

        If Me.isCancel Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Clears the category on every opening, so a category from an earlier showing is not reused.
    ''' The barcode option defaults to empty and the coefficient to 1, which keeps waybill prices
    ''' unchanged.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        BackColor = CyvaZa.design.backColor
        formsDesign.setButtonStyle(cmd_saveSettings, cmd_cancel, Nothing, Nothing)

        selectedGroupId = -1
        selectedGroupName = String.Empty
        lbl_group.Text = "Выберите"

        r_setBarcodeEmpty.Checked = True

        num_priceCoef.Value = 1
    End Sub


    Private Sub lbl_group_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_group.LinkClicked
        Try
            frm_CategorySelect.ShowDialog()
            If Not frm_CategorySelect.Canceled Then
                Dim goodGroupId As Integer = frm_CategorySelect.SelectCategoryId
                Dim goodTypeDT As DataTable = SQL.SQLSelect("SELECT goods_type FROM goodsCategories WHERE id=" & goodGroupId).Tables(0)
                ' An unknown category id returns silently and keeps the previous selection.
                If goodTypeDT.Rows.Count = 0 Then Return

                Dim group_type As Integer = goodTypeDT.Rows(0)("goods_type")
                ' Only the alcohol, pivoRazliv and strongAlcohol goods types are accepted. Any
                ' other type shows a warning and keeps the previous selection.
                If Not group_type = tellavel.db.goodsAndCategories.goodsTypes.alcohol And Not group_type = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv And Not group_type = tellavel.db.goodsAndCategories.goodsTypes.strongAlcohol Then
                    MessageBox.Show("Для алкогольной продукции можно присвоить только ту категорию, для которой тип товаров указан 'Алкоголь (штучный)' или 'Алкоголь (разливной)'", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                Me.selectedGroupId = goodGroupId

                selectedGroupName = If(Me.selectedGroupId <> -1, Collections.goodGroupName(Me.selectedGroupId), "Выберите")

                lbl_group.Text = Me.selectedGroupName
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка выбора категории для загрузки накладной из ЕГАИС", ex, True)
        End Try
    End Sub

    Private Function checkParametrs() As Boolean
        If Me.selectedGroupId = -1 Then
            MessageBox.Show("Не указана категория, к которой должны принадлежать добавляемые товары.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub loadWaybillFromEgais()

        ' The starting row count lets the Catch remove only rows added in this attempt, so rows
        ' already on the card stay.
        Dim startRowCount As Integer = waybillForm.dg_goodsList.Rows.Count
        Try
            waybillForm.txt_comment.Text = selectedWaybill.form2.regId & vbNewLine & selectedWaybill.shipper.name

            PublicSub.Nlogger.Debug("Сравниваю товары из накладной с товарами, имеющимися в базе")

            For Each good As entity.egais.waybill.waybillGood In selectedWaybill.goods
                Dim goodFound As Boolean = False
                Dim existGoodDT As New DataTable
                ' Alcohol codes of three characters or fewer skip the lookup, so existGoodDT stays
                ' empty and the good is treated as not found.
                If good.alcCode.Length > 3 Then
                    ' Ordered by id descending, so Rows(0) is the newest non-deleted good with
                    ' this alcohol code.
                    existGoodDT = SQL.SQLSelect("SELECT g.id, gc.name, g.price, g.group_id, g.barcode FROM goods as g, alcohol_goods as ag, goodsCategories as gc WHERE gc.id=g.group_id and ag.good_id=g.id and g.is_deleted=0 and CAST(ag.alcCode as INTEGER)='" & good.alcCode.Replace("'", "''") & "' ORDER by g.id DESC").Tables(0)
                End If
                goodFound = existGoodDT.Rows.Count > 0
                Dim existGoodRow As DataRow = If(goodFound, existGoodDT.Rows(0), Nothing)

                Dim cachedGoodId As Integer = If(goodFound, existGoodRow("id"), -1)
                Dim cachedGoodPrice As Decimal = If(goodFound, existGoodRow("price"), 0)

                Dim addedGood_CategoryName As String = String.Empty
                Dim addedGood_CategoryId As Integer = 0
                Dim addedGood_Barcode As String = String.Empty

                If goodFound Then
                    PublicSub.Nlogger.Debug("Найдено совпадение для товара " & good.name)

                    addedGood_Barcode = existGoodRow("barcode").ToString()
                    addedGood_CategoryId = existGoodRow("group_id")
                    addedGood_CategoryName = existGoodRow("name").ToString()
                Else
                    PublicSub.Nlogger.Debug("совпадений в базе для товара не найдено, товар: " & good.name)

                    ' If neither barcode option is checked, the barcode stays empty.
                    If Me.r_setBarcodeEmpty.Checked Then addedGood_Barcode = String.Empty

                    If Me.r_setBarcodeAuto.Checked Then addedGood_Barcode = barcodes.randomShtrihCode("", True, Nothing)

                    addedGood_CategoryId = selectedGroupId
                    addedGood_CategoryName = selectedGroupName
                End If

                Dim goodIdCell As Object
                ' New goods get an empty id cell rather than -1.
                If cachedGoodId = -1 Then
                    goodIdCell = Nothing
                Else
                    goodIdCell = cachedGoodId
                End If

                Funcs.addFilledRow(waybillForm.dg_goodsList, goodIdCell, Nothing, addedGood_Barcode, addedGood_CategoryName, good.name, Nothing, Nothing, Nothing, Nothing, Nothing, good.price, good.quantity)

                ' The row just added is taken as the last row of the grid.
                Dim addedRow As DataGridViewRow = waybillForm.dg_goodsList.Rows(waybillForm.dg_goodsList.Rows.Count - 1)
                ' The category name is shown in the cell, while its id is kept in the Tag.
                addedRow.Cells(waybillForm.cGoodCategory.Index).Tag = addedGood_CategoryId
                addedRow.Cells(waybillForm.cGoodName.Index).Tag = New Object() {good.capacity, good.productCode, good.alcCode}
                addedRow.Cells(waybillForm.cEgaisCount.Index).Value = good.quantity
                addedRow.Cells(waybillForm.cEgaisIdentity.Index).Value = good.identity
                ' First throws when no form2 position has the same identity. The Catch then rolls
                ' back every row added in this run.
                addedRow.Cells(waybillForm.cEgaisFormBregId.Index).Value = selectedWaybill.form2.positions.Where(Function(p) p.identity = good.identity).First.form2regInfo
                addedRow.Cells(waybillForm.cUid.Index).Value = good.uid

                ' The stored price is used only for a matched good with the option checked;
                ' otherwise the coefficient applies. For example, a waybill price of 100 with a
                ' coefficient of 1.5 gives 150.
                If goodFound And chk_useOldPrice.Checked Then
                    addedRow.Cells(waybillForm.cGoodPrice.Index).Value = cachedGoodPrice
                Else
                    Dim priceCoef As Decimal = num_priceCoef.Value
                    Dim newPrice As Decimal = good.price * priceCoef
                    If CyvaZa.main.egais.stockDraftBeerInDal Then
                        Dim groupFound As Boolean = False
                        ' For a matched good this checks the stored good's category; for a new
                        ' good it checks the chosen one.
                        Dim goodsTypeDT As DataTable = SQL.SQLSelect("SELECT goods_type FROM goodsCategories WHERE id=" & addedGood_CategoryId).Tables(0)
                        Dim goodsType As Integer = 0
                        If goodsTypeDT.Rows.Count > 0 Then goodsType = goodsTypeDT.Rows(0)("goods_type")

                        ' For draft beer stocked this way, the price is divided by 10, so 150
                        ' becomes 15.
                        If goodsType = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv Then newPrice = newPrice / 10
                    End If
                    Debug.WriteLine("Устанавливаю новую цену на позицию: " & newPrice)
                    addedRow.Cells(waybillForm.cGoodPrice.Index).Value = newPrice
                End If

                addedRow.Cells(waybillForm.cModId.Index).Value = -1
            Next

            ' These are set only after every row was added, so a failed load leaves the card's
            ' egais state as it was.
            waybillForm.egaisWaybill = selectedWaybill
            waybillForm._fromEgais = True

            waybillForm.cmd_save.Text = "Принять"
            waybillForm.cmd_cancel.Text = "Отклонить"

            PublicSub.Nlogger.Debug("Закончен разбор накладной")

            ' Cleared before Close so that _show returns True.
            isCancel = False
            Me.Close()
        Catch ex As Exception
            ' On failure the dialog stays open and isCancel stays True. Rows added to the card
            ' during this attempt are removed.
            While waybillForm.dg_goodsList.Rows.Count > startRowCount
                waybillForm.dg_goodsList.Rows.RemoveAt(startRowCount)
            End While
            PublicSub.Nlogger.Error(ex, "Ошибка при загрузке товаров из выбранной накладной")
            frm_errorMsg.error("Ошибка при загрузке товаров из выбранной накладной", ex, True)
        End Try

    End Sub

    Private Sub cmd_saveSettings_Click(sender As Object, e As EventArgs) Handles cmd_saveSettings.Click
        ' Without a chosen category nothing is loaded and the dialog stays open.
        If Not checkParametrs() Then Exit Sub

        loadWaybillFromEgais()
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        ' Closes without clearing isCancel, so _show returns False and the card keeps its rows.
        Me.Close()
    End Sub


End Class
End Namespace
