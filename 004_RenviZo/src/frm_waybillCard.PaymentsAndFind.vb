' Fills and maintains a waybill form's goods and payments grids. Goods can come from another
' point's exported SQLite file, from a new catalog good, or from an EGAIS document, and the
' accepted counts can be sent back to EGAIS as an act. Payments are edited only in the grid:
' adding, editing and deleting change rows in place, and deleted rows are hidden rather than
' removed so that savePayments can mark them deleted and adjust moneyInBox in one transaction.
' Handlers that import rows set notFromCatalog around the work and set edited. Moved waybills
' (fromOtherPoint) ask for the waybill_editMoved access level before editing. Search scans only
' visible rows of the goods grid.
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports Gma.QrCodeNet.Encoding
Imports RenviZo.ServiceReference1
Imports RenviZo.hardware.kkmPrinters
Imports Zidium.Api.BusinessFlow
Imports RenviZo.SQL
Imports RenviZo.entity
Imports RenviZo.CyvaZa

Imports RenviZo.frm_goodsAddToCatalogFromExcel
Imports RenviZo.frm_usersRules
Imports RenviZo.CyvaZa.remoteControl

Namespace RenviZo
Partial Public Class frm_waybillCard
    Inherits System.Windows.Forms.Form

#Region "Поступление от стороннего поставщика"

    ''' <summary>
    ''' Loads the goods of a waybill sent from another point. It reads the first *.db file in the
    ''' send folder for this key, labels the comment with that point's name, and matches each good
    ''' against the local active catalog. Matched goods keep their catalog id and group; unmatched
    ''' goods get a local group, created if needed. On success the source file is deleted; on any
    ''' exception it stays in place and an error is shown.
    ''' </summary>
    Private Sub miFromOtherPoint_Click(sender As Object, e As EventArgs) Handles miFromOtherPoint.Click
        ' Setting this flag makes later edits, such as adding a good or leaving the first tab, ask
        ' for the waybill_editMoved access level.
        fromOtherPoint = True
        InvateDate.Value = Now
        InvateDate.Enabled = False

        edited = True

        Dim fromPointDB As SQLiteConnection = Nothing
        Dim fromPointComm As SQLiteCommand = Nothing

        Try

            ' Kept True for the whole import and reset on both the success and the error path.
            notFromCatalog = True

            Dim dirData As String = dataPath & "\send\" & KEY.getTellavelID("key.tellavel")

            If Not IO.Directory.Exists(dirData) Then
                ' A missing folder or an empty folder returns silently and leaves the grid
                ' unchanged, although the flags above stay set.
                Exit Sub
            End If

            Dim databases() As String = Directory.GetFiles(dirData, "*.db")

            If databases.Length = 0 Then
                Exit Sub
            End If


            ' If several .db files are present, only the first returned by GetFiles is imported
            ' during this click.
            Dim databaseFile As String = databases(0)


            fromPointDB = ConnectSQL(databaseFile, True)

            fromPointComm = fromPointDB.CreateCommand

            Dim sqlText As String = "SELECT optionValue FROM options WHERE optionName='fromPoint'"
            fromPointComm.CommandText = sqlText

            Dim fromPointAdapter As New SQLiteDataAdapter(fromPointComm)
            Dim fromPointDs As New DataSet
            fromPointAdapter.Fill(fromPointDs)

            ' The source file must hold a 'fromPoint' option; without that row, Rows(0) throws and
            ' the catch shows the load error.
            Dim fromPointId As String = fromPointDs.Tables(0).Rows(0)(0).ToString

            ' The point name comes from a local <id>.info text file. Without that file, a generic
            ' comment is used.
            Dim pointInfoFile As String = CyvaZa.remoteControl.dataPath & "\" & fromPointId & ".info"
            If File.Exists(pointInfoFile) Then

                Dim pointName As String = File.ReadAllText(pointInfoFile)

                txt_comment.Text = "Накладная принята из ""$comment$""".Replace("$comment$", pointName)

            Else
                txt_comment.Text = "Накладная принята из другой торговой точки"
            End If

            sqlText = "PRAGMA table_info(goods)"
            fromPointComm.CommandText = sqlText

            Dim adapter As New SQLiteDataAdapter(fromPointComm)
            Dim fromPointColumns As New DataSet
            adapter.Fill(fromPointColumns)

            Dim existsGoodTypeInFromPoint As Boolean = False
            Dim row As DataRow

            For Each row In fromPointColumns.Tables(0).Rows
                If row(1).ToString.ToLower = "good_type" Then
                    existsGoodTypeInFromPoint = True
                    Exit For
                End If
            Next


            ' good_type is appended after ext5, so the positional reads below (3–5 for prices and
            ' count, 6–10 for ext fields) stay valid whether or not it is present.
            sqlText = "Select barcode, name, group_name, in_price, count, price, ext1, ext2, ext3, ext4, ext5 " & If(existsGoodTypeInFromPoint, ", good_type", "") & " FROM goods"
            fromPointComm.CommandText = sqlText

            Dim sqlAdapter As New SQLiteDataAdapter(fromPointComm)

            Dim ds As New DataSet

            sqlAdapter.Fill(ds)

            ' The source connection is closed before the loop, because every later query runs
            ' against the local database.
            fromPointDB.Close()
            fromPointDB.Dispose()
            fromPointComm.Dispose()

            ' With zero source rows this declares an empty array (0 To -1), so AddRange adds
            ' nothing.
            Dim rows(0 To ds.Tables(0).Rows.Count - 1) As DataGridViewRow

            Dim i As Integer = 0
            Dim stockDraftBeerInDal As Boolean = CyvaZa.main.egais.stockDraftBeerInDal

            For Each row In ds.Tables(0).Rows

                rows(i) = New DataGridViewRow

                Dim barcode As String = row("barcode").ToString
                Dim name As String = row("name").ToString
                Dim groupName As String = row("group_name").ToString

                Dim goodType As Integer = 0
                If ds.Tables(0).Columns.Contains("good_type") Then
                    ' Goods from a source without good_type are treated as type 0.
                    goodType = row("good_type")
                End If
                ' checkGoodGroupInBase returns -1 when no local group has this name and type, so
                ' the group is created first. Either way groupId then refers to a local category.
                Dim groupId As Integer = frm_goodsAddToCatalogFromExcel.checkGoodGroupInBase(groupName, goodType)

                If groupId = -1 Then
                    groupId = frm_goodsAddToCatalogFromExcel.createGoodGroup(groupName, goodType)
                End If

                sqlText = "Select name FROM goodsCategories WHERE id=" & groupId

                ' The group name is read back from goodsCategories, so the grid shows the local
                ' category's name.
                groupName = SQLSelect(sqlText).Tables(0).Rows(0)(0).ToString

                Dim inPrice, count, price As Decimal
                inPrice = CDec(row(3))
                count = CDec(row(4))
                price = CDec(row(5))

                ' For the pivoRazliv type with stockDraftBeerInDal on, the price is divided by 10.
                ' For example, 150.00 becomes 15.00; count and in price are left as they are.
                If stockDraftBeerInDal And goodType = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv Then
                    price /= 10
                End If

                Dim ext1 As String = row(6).ToString
                Dim ext2 As String = row(7).ToString
                Dim ext3 As String = row(8).ToString
                Dim ext4 As String = row(9).ToString
                Dim ext5 As String = row(10).ToString

                Dim dt As DataTable
                ' A catalog match requires the same trimmed lower-case name and exactly equal
                ' ext1–ext5, barcode and goods_type. If several rows match, the one with the
                ' highest id wins.
                sqlText = "Select id, group_id, group_name FROM active_goods WHERE TRIM(LOWER(name))='" & TextSQL(Trim(name.ToLower)) & "' " &
                    "and ext1='" & TextSQL(ext1) & "' " &
                    "and ext2='" & TextSQL(ext2) & "' " &
                    "and ext3='" & TextSQL(ext3) & "' " &
                    "and ext4='" & TextSQL(ext4) & "' " &
                    "and ext5='" & TextSQL(ext5) & "' " &
                    "and barcode='" & TextSQL(barcode) & "' " &
                    "and goods_type='" & goodType & "' " &
                    "ORDER by id DESC LIMIT 1"
#If DEBUG Then
                Debug.WriteLine(sqlText)
#End If
                dt = SQLSelect(sqlText).Tables(0)

                Debug.WriteLine("для товара " & name & " было найдено совпадений: " & dt.Rows.Count)

                If dt.Rows.Count > 0 Then
                    Dim id As Integer = dt.Rows(0)("id")
                    Dim cGroupId As Integer = dt.Rows(0)("group_id")
                    Dim cGroupName As String = dt.Rows(0)("group_name").ToString


                    ' A matched row takes the catalog id and the catalog group. The group id is
                    ' stored in the Tag of cell 3, not in its value. cModId -1 is set on every
                    ' imported row.
                    rows(i).CreateCells(dg_goodsList, id, Nothing, barcode, cGroupName, name, ext1, ext2, ext3, ext4, ext5, inPrice, count, Nothing, Nothing, Nothing, price)
                    rows(i).Cells(cGoodType.Index).Value = goodType
                    rows(i).Cells(3).Tag = cGroupId
                    rows(i).Cells(cModId.Index).Value = -1
#If DEBUG Then
                    Debug.WriteLine("catlog good")
#End If
                Else
                    ' An unmatched row has no id (Nothing). It uses the local group resolved
                    ' above, so saving the waybill has to create the good.
                    rows(i).CreateCells(dg_goodsList, Nothing, Nothing, barcode, groupName, name, ext1, ext2, ext3, ext4, ext5, inPrice, count, Nothing, Nothing, Nothing, price)
                    rows(i).Cells(3).Tag = groupId
                    rows(i).Cells(cModId.Index).Value = -1
                    rows(i).Cells(cGoodType.Index).Value = goodType
#If DEBUG Then
                    Debug.WriteLine("new good")
#End If
                End If

                i += 1
            Next

            dg_goodsList.Rows.AddRange(rows)

            reCalcGoodsList()


            ' When the rule level needed for waybill_editMoved is higher than the user's level,
            ' the imported goods are shown read-only.
            If getLevel(actions.waybill_editMoved) > getUserRuleAccess(_autheredUserId) Then
                dg_goodsList.ReadOnly = True
            End If

            ' The source file is removed only after every row was added, so a failed import can be
            ' retried with the same file.
            File.Delete(databaseFile)

            notFromCatalog = False

        Catch ex As Exception

            notFromCatalog = False

            If fromPointComm IsNot Nothing Then fromPointComm.Dispose()
            If fromPointDB IsNot Nothing Then fromPointDB.Dispose()

            frm_errorMsg.[error]("Ошибка при загрузке товаров из накладной перемещения", ex, True)

        End Try
    End Sub

#Region "Добавить новый товар"

    ''' <summary>
    ''' Opens a new-good card from the waybill and, if a good results, adds it to the goods grid. In
    ''' home mode the row is built from the card's fields. In other modes a newly created good is
    ''' detected by comparing the newest all_goods id before and after the dialog.
    ''' </summary>
    Private Sub НовыйТоварToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles miNewGood.Click

        If fromOtherPoint Then
            ' On a moved waybill the user must pass the waybill_editMoved access check first;
            ' cancelling leaves the grid untouched.
            If frm_usersRules.doWithLevelAccess(actions.waybill_editMoved, _autheredUserId, False) = defs.authUserId_cancel Then
                Exit Sub
            End If
        End If

        edited = True

        Try

            Dim sqlText As String = "SELECT id, set_status FROM all_goods ORDER by id DESC LIMIT 1"

            Dim table As DataTable = SQLSelect(sqlText).Tables(0)
            ' An empty all_goods table gives -1 here. This id is compared later with the newest id
            ' after the dialog closes.
            Dim lastGoodId As Integer = If(table.Rows.Count = 0, -1, table.Rows(0)(0))

            Dim goodCard As New frm_goodCard
            With goodCard
                ._goodId = -1 'об этом тоже надо подумать.
                ._authUserId = _autheredUserId
                .fromWaybill = True
                .ShowDialog()
            End With

            'если выбрана возможность добавить новый товар, вне зависимости от того, создан ли он был или нет
            If CyvaZa.main.workMode = workModes.home Then
                'добавляем его в накладную. Проверок не делаем, т.к. это должны быть сделаны ранее, при добавлении товара.
                With goodCard

                    ' A selectedCategoryId of -1 means no category was chosen in the card, so no
                    ' row is added.
                    If .selectedCategoryId = -1 Then Exit Sub

                    Dim goodName As String = .txt_name.Text
                    Dim goodBarcode As String = .txt_barcode.Text
                    Dim goodCategoryId As Integer = .selectedCategoryId
                    Dim goodCategoryName As String = .cmd_category.Text
                    Dim goodPrice As String = .txt_price.Text
                    Dim goodExt1 As String = .txt_ext1.Text
                    Dim goodExt2 As String = .txt_ext2.Text
                    Dim goodExt3 As String = .txt_ext3.Text
                    Dim goodExt4 As String = .txt_ext4.Text
                    Dim goodExt5 As String = .txt_ext5.Text

                    ' The category's digits value is copied into cDigits of the new row. A
                    ' category id missing from goodsCategories throws here, and the catch shows
                    ' the error.
                    Dim digits As Integer = SQLSelect("SELECT digits FROM goodsCategories WHERE id=" & goodCategoryId).Tables(0).Rows(0)(0)

                    ' The row starts with id -1, in price 0, count 1 and the card's sale price,
                    ' which is taken as text.
                    dg_goodsList.Rows.Add(-1, Nothing, goodBarcode,
                                         goodCategoryName, goodName, goodExt1,
                                         goodExt2, goodExt3, goodExt4,
                                         goodExt5, 0, 1, 0, Nothing, Nothing, goodPrice)

                    Dim row As Integer = dg_goodsList.Rows.Count - 1
                    dg_goodsList.Rows(row).Cells(cGoodCategory.Index).Tag = goodCategoryId
                    dg_goodsList.Rows(row).Cells(cModId.Index).Value = -1
                    dg_goodsList.Rows(row).Cells(cDigits.Index).Value = digits

                    ' Unless notAskCountInWaybill is set, the new row is selected and opened in
                    ' editItem. If the edit is cancelled, the row is hidden and deselected instead
                    ' of removed, and the totals are recalculated without it.
                    If Not CyvaZa.ext.notAskCountInWaybill And dg_goodsList.Rows(row).Visible Then
                        dg_goodsList.ClearSelection()
                        dg_goodsList.Rows(row).Selected = True
                        If Not editItem() Then
                            dg_goodsList.Rows(row).Visible = False
                            dg_goodsList.Rows(row).Selected = False
                            reCalcGoodsList()
                        End If

                    End If

                End With
            Else

                'функционал не очень правильно работает, но сойдет.
                'в режиме ТТ идиотская накладная, и переделать ее совсем сложно.

                Dim table2 As DataTable = SQLSelect(sqlText).Tables(0)

                Dim lastGoodId2 As Integer = -1
                Dim setStatus As Integer = 0

                If table2.Rows.Count > 0 Then
                    lastGoodId2 = table2.Rows(0)(0)
                    setStatus = table2.Rows(0)(1)
                End If


                Debug.WriteLine("last: " & lastGoodId & "  new:" & lastGoodId2)

                ' A different newest id after the dialog means the card saved a new good. With an
                ' unchanged id nothing is added. For example, 120 before and 121 after adds good
                ' 121.
                If lastGoodId2 <> lastGoodId Then

                    ' Goods whose set_status is Set or Bundle are kept in the catalog but refused
                    ' for the waybill.
                    If setStatus = tellavel.db.goodsAndCategories.goodsSetStatuses.Set Or setStatus = tellavel.db.goodsAndCategories.goodsSetStatuses.Bundle Then
                        MessageBox.Show("Товар добавлен в каталог, но не может быть добавлен в накладную, т.к. это составной товар.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        ' Only the id is filled; RowsAdded fills the rest.
                        Funcs.addFilledRow(dg_goodsList, lastGoodId2)
                    End If

                Else
                    'на всякий случай
                End If

            End If


        Catch ex As Exception

            frm_errorMsg.[error]("Ошибка при попытке добавить новый товар в накладную", ex, True)

        End Try

    End Sub

#End Region

#Region "Выгрузка накладной из ЕГАИС"

    ''' <summary>
    ''' Loads an EGAIS waybill through the selection dialog, only into an unsaved waybill
    ''' (_waybillId -1) that has no goods rows yet. notFromCatalog is raised while the dialog fills
    ''' the grid, and the totals are recalculated after it closes.
    ''' </summary>
    Private Sub loadWaybillFromEgais() Handles miFromEgais.Click
        Try


            edited = True
            If Not _waybillId = -1 Or dg_goodsList.RowCount <> 0 Then
                MessageBox.Show("Накладную из ЕГАИС можно загрузить только в новое поступление, в котором нет товаров. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            notFromCatalog = True
            frm_selectEGAISwaybill._show(Me)
            reCalcGoodsList()
            notFromCatalog = False
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка загрузки накладной из ЕГАИС", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the grid counts into realQuantity of the matching EGAIS items, notes in
    ''' egaisActWithChanges whether an accepted count differs from the document's, then sends the act.
    ''' </summary>
    Private Function sendActToEGAIS(isAccept As Boolean) As egais.answerFromUtm
        Try
            ' Every grid row needs a uid present in egaisWaybill.goods. Otherwise First throws,
            ' and the function returns an answer with result False.
            For Each row As DataGridViewRow In dg_goodsList.Rows
                Dim uid As String = row.Cells(cUid.Index).Value.ToString
                Dim count As Decimal = row.Cells(cGoodCount.Index).Value

                egaisWaybill.goods.First(Function(x) x.uid = uid).realQuantity = count
            Next
            ' Only an acceptance can be flagged as changed. A rejection always leaves
            ' egaisActWithChanges False, even if the counts differ.
            egaisActWithChanges = isAccept AndAlso egaisWaybill.goods.Any(Function(x) x.quantity <> x.realQuantity)

            sendActToEGAIS = egais.sendWaybillAct(egaisWaybill, isAccept)
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка при отправке акта подтверждения ЕГАИС", ex, True)
            sendActToEGAIS = New egais.answerFromUtm With {.result = False}
        End Try
    End Function

#End Region

#Region "Оплаты"

    ''' <summary>
    ''' Turning payments off hides every payment row but removes none. On save, savePayments marks
    ''' the existing rows is_deleted=1 and returns "from till" sums to moneyInBox, and it never
    ''' inserts the hidden new rows.
    ''' </summary>
    Private Sub chk_withPayments_CheckedChanged(sender As Object, e As EventArgs) Handles chk_withPayments.CheckedChanged

        If Not chk_withPayments.Checked And dg_payments.Rows.Count > 0 Then
            MessageBox.Show("При отключении данной опции все платежи по накладной будут удалены. Сумма платежей ""Из кассы"" будет прибавлена к сумме наличных в кассе.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            For Each row As DataGridViewRow In dg_payments.Rows
                row.Visible = False
            Next

        End If

        ' The panel follows the checkbox, including when the box is turned back on. Rows hidden
        ' earlier stay hidden.
        panel_payments.Visible = chk_withPayments.Checked

    End Sub

#Region "Добавление платежа"

    ''' <summary>
    ''' frm_waybillPayment writes the new payment straight into dg_payments (True selects add mode).
    ''' Nothing reaches the database until savePayments runs.
    ''' </summary>
    Private Sub cmd_addPayment_Click(sender As Object, e As EventArgs) Handles cmd_addPayment.Click
        edited = True
        frm_waybillPayment._show(dg_payments, True)
        reCalcPayments()
    End Sub

    ''' <summary>
    ''' Writes the payment grid for the given waybill in one transaction and keeps moneyInBox in
    ''' step with method 2 ("from till") payments. Rows with id -1 are new, and other rows already
    ''' exist in waybill_payments. Returns False after rolling back if any statement fails.
    ''' </summary>
    Private Function savePayments(waybillId As Integer) As Boolean
        Try
            SQLbegin()

            For Each row As DataGridViewRow In dg_payments.Rows
                Dim paymentId As Integer = row.Cells(cPaymentId.Index).Value
                Dim paymentDateTime As Date = row.Cells(cPaymentDataTime.Index).Value
                Dim paymentSumm As Decimal = row.Cells(cPaymentSumm.Index).Value
                ' The method code and the user id live in the cells' Tag, not in their displayed
                ' text. loadPayments and the payment dialog set these Tags.
                Dim paymentMethod As Integer = row.Cells(cPaymentMethod.Index).Tag
                Dim comment As String = row.Cells(cPaymentComment.Index).Value
                Dim userId As Integer = row.Cells(cPaymentUser.Index).Tag

                If paymentId = -1 Then

                    ' A new row that was hidden before saving was never stored, so it is skipped
                    ' entirely.
                    If row.Visible Then

                        Dim sqlText As String = "INSERT INTO waybill_payments (date_time, waybill_id, summ, method, comment, user_id, is_deleted) VALUES (" & dateSQL(paymentDateTime) & ", " & waybillId & ", " & SummSQL(paymentSumm) & ", " & paymentMethod & ", '" & TextSQL(comment) & "', " & userId & ", " & 0 & ")"
                        SQLInsertUpdate(sqlText, True)

                        ' Method 2 is shown as "Из кассы" ("from till") in loadPayments. Such
                        ' payments take cash out of the till.
                        If paymentMethod = 2 Then
                            Dim nal As Decimal = kkmPrinters.getSummInKKM()

                            ' A KKM reading of -1, or a receipt printer that is not a KKM, skips
                            ' the device withdrawal. moneyInBox is still reduced below.
                            If nal <> -1 And CyvaZa.devices.receiptPrinter.isKKm Then
                                ' When the KKM holds less cash than the payment, the user is
                                ' warned and only the program records the withdrawal. For example,
                                ' 5000 requested with 3000 in the KKM gives a warning and no
                                ' outMoneyFromKKM call.
                                If paymentSumm > nal Then
                                    MessageBox.Show("В ККМ недостаточно наличных для снятия. Наличных в ККМ: " & nal.ToString("N2") & vbNewLine & vbNewLine & "Снятие будет зафиксировано в программе, но не будет зафиксировано в ККМ.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Else
                                    kkmPrinters.outMoneyFromKKM(paymentSumm)
                                End If

                            End If
                            CyvaZa.main.moneyInBox = CyvaZa.main.moneyInBox - paymentSumm
                        End If
                    End If

                Else

                    Dim sqlText As String = "SELECT summ, method FROM waybill_payments WHERE id=" & paymentId
                    Dim dt As DataTable = SQLSelect(sqlText).Tables(0)
                    Dim oldPaymentMethod As Integer = dt.Rows(0)("method")
                    Dim oldSumm As Decimal = dt.Rows(0)("summ")

                    ' The stored amount is returned to moneyInBox first and then taken again below
                    ' if the row is still "from till". For example, an old till payment of 500
                    ' edited to 300 nets +200. A till payment changed to cash nets +500.
                    If oldPaymentMethod = 2 Then
                        CyvaZa.main.moneyInBox = CyvaZa.main.moneyInBox + oldSumm
                    End If


                    If row.Visible Then
                        'если изменяется метод на "Из кассы"

                        If paymentMethod = 2 Then
                            CyvaZa.main.moneyInBox = CyvaZa.main.moneyInBox - paymentSumm
                        End If

                        sqlText = "UPDATE waybill_payments SET summ=" & SummSQL(paymentSumm) & ", method=" & paymentMethod & ", comment='" & TextSQL(comment) & "' WHERE id=" & paymentId
                        SQLInsertUpdate(sqlText, True)
                    Else
                        sqlText = "UPDATE waybill_payments SET is_deleted=1 WHERE id=" & paymentId
                        SQLInsertUpdate(sqlText, True)
                    End If

                End If

            Next

            SQLcommit()

            Return True
        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка сохранения списка платежей по накладной", ex, True)
            SQLrollback()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Refills dg_payments with the waybill's payments that are not deleted, then recomputes the
    ''' totals. Each row stores its method code in the Tag of the method cell for savePayments.
    ''' </summary>
    Private Function loadPayments() As Boolean
        Try

            dg_payments.Rows.Clear()

            Dim sqlText As String = "SELECT id, date_time, summ, method, comment, user_id FROM waybill_payments WHERE is_deleted=0 and waybill_id=" & _waybillId
            Dim dt As DataTable = SQLSelect(sqlText).Tables(0)

            For Each row As DataRow In dt.Rows
                Dim paymentId As Integer = row("id")
                Dim paymentDateTime As Date = row("date_time")
                Dim paymentSumm As Decimal = row("summ")
                Dim paymentMethod As Integer = row("method")
                Dim comment As String = row("comment")

                ' The user column always shows "-". The user cell's Tag is not set here, and
                ' savePayments reads that Tag only when inserting new rows.
                Dim user As String = "-"

                Dim paymentMethodText As String = String.Empty

                ' Codes other than 0, 1 and 2 get an empty method text but keep their code in the
                ' Tag.
                Select Case paymentMethod
                    Case 0
                        paymentMethodText = "Наличные"
                    Case 1
                        paymentMethodText = "Безналично"
                    Case 2
                        paymentMethodText = "Из кассы"
                End Select


                dg_payments.Rows.Add(paymentId, paymentDateTime, paymentSumm, paymentMethodText, comment, user)
                dg_payments.Rows(dg_payments.RowCount - 1).Cells(cPaymentMethod.Index).Tag = paymentMethod

            Next

            reCalcPayments()

            Return True

        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка при загрузке платежей по накладной", ex, True)
            Return False
        End Try
    End Function

#End Region

#Region "Удаление платежа"

    Private Sub cmd_deletePayment_Click(sender As Object, e As EventArgs) Handles cmd_deletePayment.Click
        If CyvaZa.main.workMode = workModes.home Then
            MessageBox.Show("Действие недоступно в режиме Дом\Офис.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' In home mode deletion is refused before any row is touched.
        deletePayment()
    End Sub

    ''' <summary>
    ''' Marks the selected payments for deletion after a confirmation. The marked rows are hidden
    ''' and can be restored until the waybill is saved; savePayments does the actual deletion.
    ''' Returns False when nothing is selected or the user declines.
    ''' </summary>
    Private Function deletePayment() As Boolean
        edited = True
        Try
            Dim selectedRowsCount As Integer = dg_payments.SelectedRows.Count

            If selectedRowsCount = 0 Then
                MessageBox.Show(getMsg(stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись), "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                Dim res As DialogResult = MessageBox.Show(String.Format(getMsg(stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), selectedRowsCount), "TELLAVEL.Market - " & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If res <> DialogResult.Yes Then Return False
            End If

            For Each row As DataGridViewRow In dg_payments.SelectedRows
                If row.Visible Then
                    'NOTE (чтобы не было вопросов: платеж маркируется для удаления, но до сохранения накладной он может быть восстановлен. До сохранения накладной платеж еще не проведен)
                    row.Visible = False
                End If
            Next

            reCalcPayments()

            Return True

        Catch ex As Exception
            SQLrollback()
            frm_errorMsg.[error]("Ошибка при удалении платежа", ex, True)
            Return False
        End Try
    End Function

#End Region

#Region "Изменение платежа"

    ''' <summary>
    ''' Opens the payment dialog in edit mode on dg_payments (False). Changes stay in the grid until
    ''' the next save.
    ''' </summary>
    Private Sub cmd_editPayment_Click(sender As Object, e As EventArgs) Handles cmd_editPayment.Click
        edited = True
        frm_waybillPayment._show(dg_payments, False)
        reCalcPayments()
    End Sub


#End Region

    ''' <summary>
    ''' Recomputes the payment totals from visible rows only, so hidden (deleted) payments no longer
    ''' count. Credit is the waybill total in lbl_summ minus paid. For example, 1000 with payments
    ''' 300 and 200 gives count 2, paid 500.00 and credit 500. The credit label uses default Decimal
    ''' formatting, not N2.
    ''' </summary>
    Private Sub reCalcPayments()
        Try
            Dim summ As Decimal = 0
            Dim paymentsCount As Integer = 0

            For Each row As DataGridViewRow In dg_payments.Rows
                If row.Visible Then
                    summ += CDec(row.Cells(cPaymentSumm.Index).Value)
                    paymentsCount += 1
                End If
            Next

            lbl_totalPayments.Text = paymentsCount.ToString("N0")
            lbl_paymentsSumm.Text = summ.ToString("N2")
            lbl_creditSumm.Text = (CDec(lbl_summ.Text) - summ).ToString

        Catch ex As Exception
            frm_errorMsg.[error]("Ошибка пересчета суммы платежей", ex, True)
        End Try
    End Sub


#End Region

#End Region

    ''' <summary>
    ''' Leaving the first tab on a moved waybill asks for the waybill_editMoved access. A cancel
    ''' returns the control to tab 0 before anything is recalculated.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If Not TabControl1.SelectedIndex = 0 And fromOtherPoint Then
            If doWithLevelAccess(actions.waybill_editMoved, _autheredUserId, False) = defs.authUserId_cancel Then
                TabControl1.SelectedIndex = 0
                Exit Sub
            End If
        End If

        reCalcGoodsList()
        reCalcPayments()
    End Sub

#Region "Поиск в накладной"

#Region "Поиск вниз"
    Private Sub find(sender As Object, e As EventArgs) _
    Handles cmd_findDown.Click
        findInDg(txt_find.Text, dg_goodsList, cGoodName.Index)
    End Sub

    ''' <summary>
    ''' Ищет в dg указанный текст в указанном столбце, начиная с выбранной строки. Работает только с видимыми строками, вне зависимости от их расположения.
    ''' </summary>
    ''' <param name="sq">Текст для поиска</param>
    ''' <param name="dg">Таблица, в которой надо производить поиск</param>
    ''' <param name="nameColumnIndex">Индекс столбца, в котором будет произведен поиск</param>
    Private Function findInDg(sq As String, dg As DataGridView, nameColumnIndex As Integer, Optional up As Boolean = False) As Boolean
        Try

            If sq.Length > 0 And dg.RowCount > 0 Then

                Dim startPos As Integer = If(up, dg.RowCount - 1, 0)
                Dim endPos As Integer = If(up, 0, dg.RowCount - 1)

                If dg.SelectedRows.Count > 0 Then
                    startPos = If(up, dg.SelectedRows(dg.SelectedRows.Count - 1).Index - 1, dg.SelectedRows(0).Index + 1)
                End If

                If startPos < 0 Then startPos = 0
                If startPos > dg.RowCount - 1 Then startPos = dg.RowCount - 1

                dg.ClearSelection()

                Debug.WriteLine("start position:" & startPos & " end position: " & endPos & " up:" & up.ToString)

                ' The loop direction follows the step. endPos is 0 when searching upward and the
                ' last index when searching downward.
                For i = startPos To endPos Step If(up, -1, 1)
                    Debug.WriteLine("")

                    Dim row As DataGridViewRow = dg.Rows(i)

                    If row.Visible Then

                        If row.Cells(nameColumnIndex).Value.ToString.ToLower Like "*" & sq.ToLower & "*" Then
                            row.Selected = True
                            ' The found row is scrolled to the top of the visible area.
                            dg.FirstDisplayedScrollingRowIndex = row.Index
                            Debug.WriteLine("find row: " & row.Index)
                            Return True
                        End If

                    End If

                Next
            End If

            Return False

        Catch ex As Exception

            frm_errorMsg.[error]("Ошибка поиска в накладной", ex, True)

            Return False

        End Try
    End Function

#End Region



#Region "Поиск вверх"
    Private Sub cmd_findUp_Click(sender As Object, e As EventArgs) Handles cmd_findUp.Click
        findInDg(txt_find.Text, dg_goodsList, cGoodName.Index, True)
    End Sub
#End Region


    Private Sub findPanel_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles findPanel.ItemClicked

    End Sub

    ''' <summary>
    ''' Clearing the text when the panel closes means the next search starts from an empty query.
    ''' </summary>
    Private Sub cmd_findClose_Click(sender As Object, e As EventArgs) Handles cmd_findClose.Click
        txt_find.Clear()
        findPanel.Visible = False

    End Sub

#End Region

    Private Sub add_menu_Opening(sender As Object, e As CancelEventArgs) Handles add_menu.Opening


    End Sub

    Private Sub СохранитьКакToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СохранитьКакToolStripMenuItem.Click
        ' exportData writes the goods grid as it currently stands to a file.
        exportData.dataGridViewToFile(dg_goodsList)
    End Sub

    Private Sub dg_goodsList_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles dg_goodsList.CellContentClick
    End Sub

#Region "вспомогательные функции"

    Private Sub frm_waybillCard_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The stored user id is reset to -1 when the form closes.
        _autheredUserId = -1
    End Sub

    ''' <summary>
    ''' Click runs after the checkbox has already toggled, so Checked True means it was just turned
    ''' on. Declining the confirmation turns it back off. Turning it off needs no confirmation.
    ''' </summary>
    Private Sub chk_waybillInWay_click(sender As Object, e As EventArgs) Handles chk_waybillInWay.Click
        If chk_waybillInWay.Checked Then
            If MessageBox.Show("Включить опцию ""Еще в пути""?" & vbNewLine & vbNewLine & "Увеличение количества товара на остатке будет произведено только после отключения данной опции. ", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                chk_waybillInWay.Checked = False
                Exit Sub
            End If
        End If
    End Sub

#End Region

    Private Sub dg_goodsList_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg_goodsList.CellEnter

    End Sub

    Private Sub cmd_save_ClientSizeChanged(sender As Object, e As EventArgs) Handles cmd_save.ClientSizeChanged

    End Sub

    Private Sub cmd_menu_Click(sender As Object, e As EventArgs) Handles cmd_menu.Click

    End Sub
End Class
End Namespace
