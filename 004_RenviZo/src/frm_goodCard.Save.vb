' Saves the goods card: after validation the form fields are read into locals, then the code
' branches on whether the good is new (_goodId = -1) or existing, and on the work mode. In home
' mode with remote control enabled, the data goes to the sales point through tellavelHome.newGood
' or editGood instead of the local database. Otherwise the goods row is written locally:
' createNewGood for a new good, an UPDATE for an existing one, with stock changes logged through
' writeToHistory, certificate rows kept in step and photos moved out of the temporary "-1" folder.
' Both paths then call saveGoodsSets and, for alcohol-type goods, setAlcoholParaments with
' newGoodId before the form closes.
Imports System.Data.SQLite
Namespace RenviZo
Partial Public Class frm_goodCard
    Inherits System.Windows.Forms.Form

    Private Sub saveGoodCard() Handles cmd_save.Click
        Try
            ' When validation fails the save stops here and the form stays open with the user's
            ' input intact.
            If Not checkParametrs() Then
                Exit Sub
            End If

            ' A card opened from a waybill in home mode closes at once, so nothing is written and
            ' the set and alcohol steps at the end are skipped as well.
            If fromWaybill And CyvaZa.main.workMode = CyvaZa.workModes.home Then
                ''для режима Дом\Офис это - отключено
                Me.Close()
                Exit Sub
            End If

            Dim goodName As String = txt_name.Text
            Dim goodBarcode As String = txt_barcode.Text
            ' CDec parses with the current culture; non-numeric text throws and ends in the Catch
            ' at the bottom, which leaves the form open.
            Dim goodPrice As Decimal = CDec(txt_price.Text)
            If selectedGoodType = GoodTypes.certificate Then
                goodPrice = CDec(txt_certPrice.Text)
            End If

            Dim goodPrice1 As Decimal = CDec(txt_price1.Text)
            Dim goodPrice2 As Decimal = CDec(txt_price2.Text)
            Dim goodPrice3 As Decimal = CDec(txt_price3.Text)
            Dim goodPrice4 As Decimal = CDec(txt_price4.Text)
            Dim goodPrice5 As Decimal = CDec(txt_price5.Text)
            Dim goodPriceC As Decimal = CDec(txt_priceC.Text)
            Dim goodExt1 As String = txt_ext1.Text
            Dim goodExt2 As String = txt_ext2.Text
            Dim goodExt3 As String = txt_ext3.Text
            Dim goodExt4 As String = txt_ext4.Text
            Dim goodExt5 As String = txt_ext5.Text
            Dim goodMinimumStock As Decimal = CDec(txt_minimumStock.Text)
            Dim goodStock As Decimal = CDec(txt_stock.Text)
            Dim goodComment As String = txt_comment.Text
            ' The combo index is the set status: the code treats 0 as an ordinary good, and the
            ' branches below build contents for 1, 2 and 3.
            Dim goodSetStatus As Integer = cmo_setStatus.SelectedIndex
            ' Stays -1 on both home-mode paths; only the local insert or the local edit replaces
            ' it before saveGoodsSets runs.
            Dim newGoodId As Integer = -1

            ' Alcohol, beer and tobacco are handled together: they are blocked in home mode and
            ' get setAlcoholParaments after a local save.
            Dim isAlcoholGood As Boolean = selectedGoodType = GoodTypes.alcohol Or selectedGoodType = GoodTypes.beer Or selectedGoodType = GoodTypes.tobacco


            If _goodId = -1 Then
                '''Добавляем новый товар
                If selectedGoodType = GoodTypes.certificate Then
                    ' A new certificate always starts with stock 1, whatever txt_stock holds, so
                    ' on the local path it is also logged to history as +1 when the set status is
                    ' 0.
                    goodStock = 1
                End If

                If CyvaZa.main.workMode = CyvaZa.workModes.home Then

                    If selectedGoodType = GoodTypes.certificate Then
                        MessageBox.Show("В режиме Дом\офис создание подарочных сертификатов сейчас недоступно.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                    ' Without remote control the new good is refused and the form stays open,
                    ' unlike the edit branch, which closes the form.
                    If Main.selectedPoint.remoteControl Then

                        If isAlcoholGood Then
                            MessageBox.Show("В режиме Дом\Офис добавление товаров типа АЛКОГОЛЬ сейчас недоступно.", "TELLAVEL.Market - добавление товара", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If


                        '''добавляем через гибридный режим: отправляем запрос на сервер, где он создает товар в market_for_home
                        ''а задание добавляется в таблицу в офис. (используем структуру товаров из редактирования товара, чтобы оттуда брать только название и штрихкод)
                        Dim tmpSetList As New DataTable
                        ' Each case reads only the visible rows of dg_goodsInSet; counts and
                        ' discounts pass through decToXml before they go into the table.
                        Select Case goodSetStatus
                            Case 1
                                '''если это комплект - то добавляем в таблицу содержимое состава
                                For Each fCheckd In {"good_id", "count"}
                                    tmpSetList.Columns.Add(fCheckd)
                                Next
                                For Each currentRow As DataGridViewRow In dg_goodsInSet.Rows
                                    If currentRow.Visible Then
                                        Dim fGoodId As Integer = CInt(currentRow.Cells(cGoodId.Index).Value)
                                        Dim fCount As Decimal = CDec(currentRow.Cells(cGoodCount.Index).Value)
                                        ' Columns added by name alone are String columns, so a
                                        ' visible row with id 12 and count 2.5 is stored as "12"
                                        ' plus the decToXml text of 2.5.
                                        tmpSetList.Rows.Add(fGoodId, Funcs.xmlHelper.decToXml(fCount))
                                    End If
                                Next

                            Case 2
                                '''если это - каталог товаров, то собираем информацию в таблицу (для комлпектов - заполнять не нужно её)
                                For Each fCheckd In {"good_id", "count", "discount"}
                                    tmpSetList.Columns.Add(fCheckd)
                                Next
                                For Each currentRow As DataGridViewRow In dg_goodsInSet.Rows
                                    If currentRow.Visible Then
                                        Dim fGoodId As Integer = CInt(currentRow.Cells(cGoodId.Index).Value)
                                        Dim fCount As Decimal = CDec(currentRow.Cells(cGoodCount.Index).Value)
                                        Dim fDiscount As Decimal = CDec(currentRow.Cells(cGoodDiscount.Index).Value)
                                        tmpSetList.Rows.Add(fGoodId, Funcs.xmlHelper.decToXml(fCount), Funcs.xmlHelper.decToXml(fDiscount))
                                    End If
                                Next

                            Case 3
                                '''каталог услуг упрощенно
                                For Each fCheckd In {"name"}
                                    tmpSetList.Columns.Add(fCheckd)
                                Next
                                For Each currentRow As DataGridViewRow In dg_goodsInSet.Rows
                                    If currentRow.Visible Then
                                        Dim fName As String = currentRow.Cells(cGoodName.Index).Value.ToString
                                        tmpSetList.Rows.Add(fName)
                                    End If
                                Next
                            Case Else
                                ' Ordinary goods send Nothing instead of an empty table.
                                tmpSetList = Nothing
                        End Select

                        ' A False result shows no message here; the flow still goes on to
                        ' saveGoodsSets and closes the form. price4 and price5 are not part of
                        ' this call.
                        If tellavelHome.newGood(goodName, goodBarcode, selectedCategoryId, goodPrice, goodPrice1, goodPrice2, goodPrice3, goodPriceC, goodExt1, goodExt2, goodExt3, goodExt4, goodExt5, goodStock, goodMinimumStock, goodComment, goodSetStatus, tmpSetList) Then
                            funcs.showNotification("TELLAVEL.Market - добавление товара", "Информация о новом товаре отправлена в торговую точку.", 30, False)
                        End If

                    Else
                        MessageBox.Show("Для выбранной торговой точки отключено удаленное управление, товар не будет добавлен!", "TELLAVEL.Market - добавление товара", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If

                Else
                    '''Добавляем товар при обычном режиме

                    ''УВЕДОМЛЯЕМ ЮЗЕРА О ТОМ, ЧТО ЕГО ОСТАТКИ ПО УМОЛЧАНИЮ НЕ УЧИТЫВАЮТСЯ В НАКЛАДНЫХ!!!!
                    If fromWaybill Then
                        '''и у юзера НЕ НУЛЕВЫЕ остатки. напоминаем о том, что остатки НЕ будут учитываться в строке накладной и что для добавления уже имеющихся остатков нужно всегда всего лишь оставлять строку в накладной пустой и выбирать ПОЛНУЮ НЕИЗМЕННУЮ сумму
                        If goodStock <> 0 Then
                            ' Only an explicit Yes goes on with the manual stock; any other answer
                            ' aborts the save and keeps the form open.
                            Dim answer As DialogResult = MessageBox.Show(locate.getMsg(locate.stringsForMsgs.выДобавляетеНовыйТоварВнакладнуюИуказалиОстатокВручную), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                            If answer <> vbYes Then
                                ''отмена
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Unlike the remote call, the local insert also stores price4 and price5.
                    newGoodId = createNewGood(goodName, goodBarcode, selectedCategoryId, goodPrice, goodPrice1, goodPrice2, goodPrice3, goodPriceC, goodExt1, goodExt2, goodExt3, goodExt4, goodExt5, goodStock, goodMinimumStock, goodComment, goodSetStatus, goodPrice4, goodPrice5)

                    ' createNewGood returns -1 both when the insert reports failure and when it
                    ' throws, so either case stops the save with the form still open.
                    If newGoodId = -1 Then
                        MessageBox.Show("Не удалось добавить товар в базу данных.", "TELLAVEL.Market - добавление товара", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    If selectedGoodType = GoodTypes.certificate Then
                        '''если это - сертификат - то вносим его в базу сертификатов
                        Dim newCertNominal As Decimal = CDec(txt_certNominal.Text)
                        ' The reusable flag is stored as 1 or 0, and a new certificate row starts
                        ' with status 0; status 2 is used further down for collectible
                        ' certificates.
                        Dim reusableSql As Integer = If(chk_reused.Checked, 1, 0)
                        SQL.SQLInsertUpdate("INSERT INTO certificates (good_id, nominal, reusable, status) VALUES (" & newGoodId & "," & funcs.SummSQL(newCertNominal) & "," & reusableSql & ", 0)", True)
                    End If

                    ' Stock history is kept only for ordinary goods and only when stock is
                    ' positive: a new good with stock 5 logs +5, while stock 0 or -3 logs nothing.
                    If goodSetStatus = 0 Then
                        '''при создании товара - если остаток положительный - то фиксируем это изменение
                        If goodStock > 0 Then
                            Me.writeToHistory(newGoodId, goodStock)
                        End If
                    End If

                    ' Photos added before the good had an id are kept under the "-1" folder and
                    ' are moved now that the real id is known.
                    Me.saveGoodImages(newGoodId)

                End If

            Else
                ''''редактируем товар
                Dim prevSetStatus As Integer = CInt(SQL.SQLSelect("SELECT set_status FROM goods where id=" & _goodId).Tables(0).Rows(0).Item(0))
                Dim newSetStatus As Integer = cmo_setStatus.SelectedIndex

                If CyvaZa.main.workMode = CyvaZa.workModes.home Then
                    If Main.selectedPoint.remoteControl Then

                        If isAlcoholGood Then
                            MessageBox.Show("Редактирование товаров типа АЛКОГОЛЬ сейчас недоступно в режиме Дом\Офис. Изменения не будут сохранены!", "TELLAVEL.Market - карточка товара", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Me.Close()
                            Exit Sub
                        End If

                        If selectedGoodType = GoodTypes.certificate Then
                            MessageBox.Show("Редактирование подарочных сертификатов недоступно в режиме Дом\офис", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Me.Close()
                            Exit Sub
                        End If

                        ' editGood takes neither stock nor set status, so changes to those fields
                        ' are not sent in home mode.
                        If tellavelHome.editGood(_goodId, goodName, goodBarcode, selectedCategoryId, goodPrice, goodPrice1, goodPrice2, goodPrice3, goodPriceC, goodExt1, goodExt2, goodExt3, goodExt4, goodExt5, goodMinimumStock, goodComment) Then
                            funcs.showNotification("TELLAVEL.Market - редактирование товара", "Информация об изменении товара отправлена в торговую точку.", 30, False)
                        End If
                    Else
                        MessageBox.Show("Для выбранной торговой точки отключено удаленное управление, товар не будет сохранен!", "TELLAVEL.Market - редактирование товара", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.Close()
                        Exit Sub
                    End If
                Else
                    '''в режиме дом-офис - только передаем задание в офис. а обычном - обрабатываем САМИ.

                    '''сперва проверяем остаток в базе. потом - списываем изменение в "исправление остатков" и фиксируем его.
                    ''если конечно - товар обычный, не составной
                    If newSetStatus = 0 Then
                        ' The stock must be read before the UPDATE below overwrites it: with 10 in
                        ' the database and 7 entered, qtyDif is -3 and -3 is logged.
                        Dim previuosQty As Decimal = CDec(SQL.SQLSelect("SELECT stock FROM goods WHERE id=" & _goodId).Tables(0).Rows(0).Item(0))
                        Dim qtyDif As Decimal = goodStock - previuosQty
                        If qtyDif <> 0 Then
                            Me.writeToHistory(_goodId, qtyDif)
                        End If
                    End If

                    Dim insrQuery As String
                    ' Every editable column is overwritten from the form, including stock and
                    ' set_status; text goes through funcs.TextSQL and amounts through
                    ' funcs.SummSQL.
                    insrQuery = ("UPDATE goods SET group_id='" & selectedCategoryId & "', barcode='" & funcs.TextSQL(goodBarcode) & "', name ='" & funcs.TextSQL(goodName) & "', price='" & funcs.SummSQL(goodPrice) & "', price1='" & funcs.SummSQL(goodPrice1) & "', price2='" & funcs.SummSQL(goodPrice2) & "', price3='" & funcs.SummSQL(goodPrice3) & "', priceC='" & funcs.SummSQL(goodPriceC) & "', ext1='" & funcs.TextSQL(goodExt1) & "', ext2='" & funcs.TextSQL(goodExt2) & "', ext3='" & funcs.TextSQL(goodExt3) & "', ext4='" & funcs.TextSQL(goodExt4) & "', ext5='" & funcs.TextSQL(goodExt5) & "', stock='" & funcs.SummSQL(goodStock) & "', comment='" & funcs.TextSQL(goodComment) & "', set_status='" & goodSetStatus & "', minimum_stock=" & funcs.SummSQL(goodMinimumStock) & ", price4=" & funcs.SummSQL(goodPrice4) & ", price5=" & funcs.SummSQL(goodPrice5) & " WHERE id='" & _goodId & "'")
                    SQL.SQLInsertUpdate(insrQuery, True)

                    ' These certificate updates run after the goods UPDATE on purpose, because
                    ' they may set stock again to 1 or 0 and so override the value just written.
                    If selectedGoodType = GoodTypes.certificate Then
                        '''если это - сертификат - то обновляем его в базе сертификатов
                        SQL.SQLInsertUpdate("UPDATE certificates SET reusable=" & If(chk_reused.Checked, 1, 0) & " WHERE good_id=" & _goodId, True)
                        If chk_reused.Checked Then
                            ''''если его переименовали обратно в многоразовые - то смотрим, попадал ли уже в карточку коллекционных - и если да - то делаем его доступным
                            If CInt(SQL.SQLSelect("SElECT status FROM certificates WHERE good_id=" & _goodId).Tables(0).Rows(0).Item(0)) = 2 Then
                                SQL.SQLInsertUpdate("UPDATE certificates SET status=0 WHERE good_id=" & _goodId, True)
                                SQL.SQLInsertUpdate("UPDATE goods SET stock=1 WHERE id=" & _goodId, True)
                            End If
                        Else
                            '''если его переделали в коллекционный - то проверяем, был ли он в журнале
                            Dim journalTable As DataTable = SQL.SQLSelect("SELECT * FROM certificates_journal as cj, certificates as c WHERE cj.certificate_id=c.id and c.good_id=" & _goodId).Tables(0)
                            If journalTable.Rows.Count > 0 Then
                                ''''был в журнале - значит, его нельзя продавать и вообще - не трогать. отмечаем его как "коллекционный"
                                SQL.SQLInsertUpdate("UPDATE certificates SET status=2 WHERE good_id=" & _goodId, True)
                                ' A collectible certificate gets stock 0 so it cannot be sold; the
                                ' reusable branch above undoes this with status 0 and stock 1.
                                SQL.SQLInsertUpdate("UPDATE goods SET stock=0 WHERE id=" & _goodId, True)
                            End If
                        End If
                    End If

                    ' From here on the edited good's id is used for the set and alcohol steps.
                    newGoodId = _goodId

                End If
            End If

            ' Runs on every path that reaches this point, including the home-mode paths, where
            ' newGoodId is still -1.
            Me.saveGoodsSets(newGoodId)

            If isAlcoholGood Then
                Me.setAlcoholParaments(newGoodId)
            End If

            ' The form closes only after every step above succeeds; the early exits and the Catch
            ' leave it open, except for the explicit Me.Close calls in the home-mode edit branch.
            Me.Close()

        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении карточки товара", ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' Logs a signed stock change for one good, stamped with the current time, _authUserId and
    ''' modId (-1 when omitted); the journal keeps deltas, not totals.
    ''' </summary>
    Private Sub writeToHistory(id As Integer, count As Decimal, Optional modId As Integer = -1)
        Try
            ' A zero change is never logged.
            If count = 0 Then
                Exit Sub
            End If

            PublicSub.Nlogger.Debug("Фиксация изменения кол-ва товара в карточке для товара " & id & " на " & count & " \modId:" & modId)
            SQL.SQLInsertUpdate("INSERT INTO goodStockChange_journal (date_time, good_id, count, user_id, mod_id) VALUES (" & dateSQL(Now) & ", '" & id & "', '" & funcs.SummSQL(count) & "', '" & _authUserId & "', '" & modId & "')", True)
        Catch ex As Exception
            ' Failures are logged and reported but not rethrown, so a failed history write does
            ' not stop the save that called it.
            PublicSub.Nlogger.Error(ex)
            ZidiumHelper.sendError(ex, "Ошибка фиксации изменения кол-ва в истории")
        End Try
    End Sub


    ''' <summary>
    ''' Inserts the goods row with is_deleted 0 and returns its id, or -1 on failure; all values are
    ''' built into the SQL text through funcs.TextSQL and funcs.SummSQL.
    ''' </summary>
    Function createNewGood(name As String, barcode As String, groupId As Integer, price As Decimal, price1 As Decimal, price2 As Decimal, price3 As Decimal, priceC As Decimal, ext1 As String, ext2 As String, ext3 As String, ext4 As String, ext5 As String, stock As Decimal, minStock As Decimal, comment As String, setStatus As Integer, Optional price4 As Decimal = 0D, Optional price5 As Decimal = 0D) As Integer
        Try
            PublicSub.Nlogger.Debug("Начинаю запись в базу нового товара")
            Dim newGoodId As Integer
            '----добавляем товар-----------
            Dim sql1 As String = "INSERT INTO goods (group_id, barcode, name, price, price1, price2, price3, ext1, ext2, ext3, ext4, ext5, stock, comment, set_status, is_deleted, priceC, minimum_stock, price4, price5) VALUES ('" & groupId & "', '" & funcs.TextSQL(barcode) & "', '" & funcs.TextSQL(name) & "', '" & funcs.SummSQL(price) & "', '" & funcs.SummSQL(price1) & "', '" & funcs.SummSQL(price2) & "', '" & funcs.SummSQL(price3) & "', '" & funcs.TextSQL(ext1) & "', '" & funcs.TextSQL(ext2) & "', '" & funcs.TextSQL(ext3) & "',  '" & funcs.TextSQL(ext4) & "',  '" & funcs.TextSQL(ext5) & "', '" & funcs.SummSQL(stock) & "','" & funcs.TextSQL(comment) & "', '" & setStatus & "','0', '" & funcs.SummSQL(priceC) & "'," & funcs.SummSQL(minStock) & ", " & funcs.SummSQL(price4) & ", " & funcs.SummSQL(price5) & ")"
            '''-----вносим товар в базу------------
            If SQL.SQLInsertUpdate(sql1, True) Then
                '''-----получаем ИД вставленного товара-------
                Dim res As DataTable = SQL.SQLSelect("SELECT  id FROM goods ORDER BY id DESC  LIMIT 1").Tables(0)
                PublicSub.Nlogger.Debug("Товар записан, возвращаю ИД")
                newGoodId = CInt(res.Rows(0).Item(0))
            Else
                PublicSub.Nlogger.Error("Товар не был записан, т.к. возникла ошибка при обработке запроса, возвращаю -1")
                newGoodId = -1
            End If
            ' newGoodId is set on both branches above, so the value returned is either the read id
            ' or -1.
            Return newGoodId
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex)
            ZidiumHelper.sendError(ex, "Ошибка записи товара в базу данных")
            ' On an exception the error is logged, reported, and mapped to the same -1 result that
            ' a failed insert gives.
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Moves the temporary photo folder goodsPhotosPath\-1 to goodsPhotosPath\&lt;goodId&gt;; with
    ''' overwrite set to True, files of the same name in the target are replaced.
    ''' </summary>
    Private Sub saveGoodImages(goodId As Integer)
        Try
            Dim goodsPhotosDir As String = CyvaZa.main.goodsPhotosPath & "\"
            Dim tmpDir As String = goodsPhotosDir & "-1"
            Dim goodPhotosDir As String = goodsPhotosDir & goodId

            ' If no photos were added, the temporary folder is absent and nothing happens.
            If IO.Directory.Exists(tmpDir) Then
                My.Computer.FileSystem.MoveDirectory(tmpDir, goodPhotosDir, True)
            End If

        Catch ex As Exception
            ' Photo errors are shown but not rethrown, so the good stays saved even when its
            ' photos fail to move.
            frm_errorMsg.error("Ошибка при сохранении фото для товара", ex, False)
        End Try
    End Sub


End Class
End Namespace
