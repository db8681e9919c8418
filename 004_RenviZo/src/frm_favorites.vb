' Shows the favourite goods list in a grid and lets the user rename, soft-delete, add and sell
' favourites. loadFavs fills the grid from the database, and every change calls it again so the
' grid always reflects the stored rows. Each grid row holds the good id in cell 0, the favourite
' record id in cell 1 and the display name in cell 2. Picking a row by double-click, Enter or a
' digit key sends its good to the main form's basket and closes this form. New favourites arrive
' as grid rows without a record id and are finished in dg_favs_RowsAdded.
Namespace RenviZo
Public Class frm_favorites

    Private Sub frm_favorites_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Stores the size of the form and grid with the same arguments that setFormSize uses in
        ' loadFavs, so the two calls stay paired.
        formsDesign.saveFormSize(Me, Me.dg_favs, Nothing, "")
    End Sub

    ''' <summary>
    ''' Runs on Load and again after each edit, delete or add, so the styling steps repeat and the
    ''' grid is rebuilt from scratch every time.
    ''' </summary>
    Private Sub loadFavs() Handles Me.Load

        ' Closing from inside the Load handler stops the list from being built when the server
        ' ping fails or the program is in home/office mode.
        If Not TellavelClient.sendPingToServer(False, 3) Then
            MessageBox.Show("Не удалось загрузить избранные товары, т.к. нет подключения к серверу.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        ElseIf CyvaZa.Main.workMode = CyvaZa.workModes.home Then
            MessageBox.Show("Выполнение данного действия недопустимо в режиме Дом\Офис", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        Else
            PublicSub.Nlogger.Debug("Начата подготовка списка избранных товаров")
            Me.BackColor = CyvaZa.design.backColor
            locate.translateForm(Me, Nothing)
            formsDesign.setButtonStyle(Nothing, Nothing, {cmd_add, cmd_delete, cmd_edit}, Nothing)
            formsDesign.setFormSize(Me, Me.dg_favs, Nothing, "")
            Me.dg_favs.Font = New Font("Microsoft Sans Serif", CyvaZa.design.fontSize)
            Dim bgtime As DateTime = Now
            ' получаем строки для избранных товаров 
            Try
                Me.dg_favs.Rows.Clear()
                ' The join with goods hides favourites whose good is soft-deleted, as well as
                ' favourites that are soft-deleted themselves, and ordering by id keeps the digit
                ' shortcuts stable between reloads.
                Dim ds As DataSet = SQL.SQLSelect("SELECT f.id, f.good_id, f.name FROM favorites as f, goods as g WHERE f.is_deleted=0 and g.id=f.good_id and g.is_deleted=0 ORDER by f.Id")
                If IsNothing(ds) Then
                    PublicSub.Nlogger.Error("Не удалось загрузить избранные товары, т.к. запрос вернул nothing")
                    MessageBox.Show("Не удалось загрузить список избранных товаров из-за ошибки. " & vbNewLine & vbNewLine & "Обратитесь в службу поддержки.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Close()
                    Exit Sub
                End If
                Dim rCount As Integer = ds.Tables(0).Rows.Count
                ' An empty result leaves the grid cleared, because the rows were already removed
                ' above.
                If rCount = 0 Then
                    Exit Sub
                End If
                Dim rowList(rCount - 1) As DataGridViewRow
                For rws As Integer = 0 To rCount - 1
                    Dim curRow As DataRow = ds.Tables(0).Rows(rws)
                    Dim ID As Integer = CInt(curRow.Item(0))
                    Dim GoodID As Integer = CInt(curRow.Item(1))
                    Dim Name As String = curRow.Item(2).ToString
                    rowList(rws) = New DataGridViewRow()
                    ' Cell order matters to every other method here: good id, then favourite id,
                    ' then name. Because favourite id is always filled here, dg_favs_RowsAdded
                    ' skips these rows.
                    rowList(rws).CreateCells(Me.dg_favs, GoodID, ID, Name)
                Next
                Me.dg_favs.Rows.AddRange(rowList)
                Me.dg_favs.Focus()
                PublicSub.Nlogger.Debug("Завершена подготовка списка избранных товаров. За " & CStr((Now - bgtime).TotalSeconds) & " сек")
            Catch ex As Exception
                frm_errorMsg.error("Ошибка при загрузке избранного", ex, True)
            End Try
        End If
    End Sub

    Private Sub РедактироватьToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles cmd_edit.Click
        ' The edit, delete and add handlers all pass through the same canDoIt check, but selling
        ' does not.
        If Not (Funcs.canDoIt(False, False)) Then
            Exit Sub
        End If
        Try
            If Me.dg_favs.SelectedRows.Count <> 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Cell 1 is the favourites table id, not the good id, so the UPDATE targets the
            ' favourite record.
            Dim ID As Integer = CInt(Me.dg_favs.SelectedRows(0).Cells(1).Value)
            Dim oldName As String = Me.dg_favs.SelectedRows(0).Cells(2).Value.ToString
            Dim newName As String = InputBox(locate.getMsg(locate.stringsForMsgs.введитеНазвание), "TELLAVEL.Market - " & Me.Text, oldName)
            ' InputBox returns an empty string on Cancel, so Cancel and a cleared name both leave
            ' the record unchanged.
            If newName.Length = 0 Then
                Exit Sub
            End If
            SQL.SQLInsertUpdate("UPDATE Favorites SET name='" & Funcs.TextSQL(newName) & "' WHERE id=" & CStr(ID), True)
            loadFavs()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при редактировании избранного", ex, True)
        End Try
    End Sub

    Private Sub УдалитьToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles cmd_delete.Click
        Try
            If Not (Funcs.canDoIt(False, False)) Then
                Exit Sub
            End If
            Dim rowsCount As Integer = Me.dg_favs.SelectedRows.Count
            If rowsCount = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоВыбратьХотяБыОднуЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If MessageBox.Show(String.Format(locate.getMsg(locate.stringsForMsgs.выУвереныЧтоХотитеУдалить0Записей), rowsCount), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Dim ID As Integer
                ' Deletion is soft: each selected favourite gets is_deleted=1, one UPDATE per row.
                ' The reload then drops those rows because of the is_deleted filter in loadFavs.
                For Each row As DataGridViewRow In Me.dg_favs.SelectedRows
                    ID = CInt(row.Cells(1).Value)
                    SQL.SQLInsertUpdate("UPDATE Favorites SET is_deleted=1 WHERE id=" & CStr(ID), True)
                Next
                loadFavs()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при удалении избранного", ex, True)
        End Try
    End Sub

    Private Sub saleSelected()
        Try
            If Me.dg_favs.SelectedRows.Count <> 1 Then
                MsgBox("Необходимо выбрать 1 товар для продажи")
                Exit Sub
            End If
            Dim ID As Integer
            ' Cell 0 holds the good id, which is what the basket needs; the favourite's own name
            ' is not passed on.
            ID = CInt(Me.dg_favs.SelectedRows(0).Cells(0).Value)
            Funcs.addFilledRow(My.Forms.Main.dg_basket, ID, Nothing, Nothing, Nothing)
            ' The basket is recalculated and its new last row selected before this form closes, so
            ' the user returns to the sale with the added good focused.
            Main.basket.reCalc()
            Main.basket.selectLastRow()
            Me.Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка добавления избранного товара в продажу", ex, True)
        End Try
    End Sub

    Private Sub dg_favs_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dg_favs.MouseDoubleClick
        saleSelected()
    End Sub


    Private Sub fav_list_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dg_favs.KeyDown
        Dim key As Keys
        key = e.KeyCode
        Select Case key
            Case Keys.Enter
                ' после выбора нужной строки и нажатия Enter - перейти в корзину
                saleSelected()
        End Select
        ' Digit keys map to grid rows by position: for example, pressing 3 gives KeyValue minus D1
        ' = 2, which is the third row. Keys 1 to 9 cover rows 0 to 8, and 0 is treated as the
        ' tenth row, index 9.
        If e.KeyValue >= Keys.D1 And e.KeyValue <= Keys.D9 Then
            selectAndSale(e.KeyValue - Keys.D1)
        ElseIf e.KeyValue >= Keys.NumPad1 And e.KeyValue <= Keys.NumPad9 Then
            selectAndSale(e.KeyValue - Keys.NumPad1)
        ElseIf e.KeyValue = Keys.D0 Or e.KeyValue = Keys.NumPad0 Then
            ' 0 и Num0
            selectAndSale(9)
        End If
    End Sub

    ''' <summary>
    ''' выбрать нужную строку и сделать по ней продажу
    ''' </summary>
    ''' <param name="row"></param>
    Private Sub selectAndSale(ByVal row As Integer)
        ' Digits beyond the row count are ignored. All other selections are cleared first, so
        ' saleSelected sees exactly one selected row.
        If row < Me.dg_favs.Rows.Count Then
            For Each drr As DataGridViewRow In Me.dg_favs.Rows
                drr.Selected = False
            Next
            Me.dg_favs.Rows(row).Selected = True
            saleSelected()
        End If
    End Sub

    Private Sub cmd_add_Click(sender As System.Object, e As System.EventArgs) Handles cmd_add.Click
        If Not (Funcs.canDoIt(False, False)) Then
            Exit Sub
        End If
        ' для добавления нужно по сути добавить обычный товар, отсюда выбираем "в бд избранные"
        My.Forms.frm_goodsSearch._showMe(dg_favs, "", True, False, True, True, False, False, -1, {5})
    End Sub


    Private Sub dg_favs_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dg_favs.RowsAdded
        Try
            ' Only the last row is examined. A row with an empty cell 1 is treated as a newly
            ' picked good that is not yet stored.
            Dim rowIndex As Integer = dg_favs.Rows.Count - 1
            Dim goodID As Integer = CInt(dg_favs.Rows(rowIndex).Cells(0).Value)
            If IsNothing(dg_favs.Rows(rowIndex).Cells(1).Value) Then
                ' If the good id has no matching goods row, indexing Rows(0) throws and the Catch
                ' below reports the error.
                Dim defaultName As String = SQL.SQLSelect("SELECT name FROM goods WHERE id=" & CStr(goodID)).Tables(0).Rows(0).Item(0).ToString
                Dim initText As String = InputBox(locate.getMsg(locate.stringsForMsgs.введитеНазвание), "TELLAVEL.Market - " & Me.Text, defaultName)
                ' InputBox returns an empty string on Cancel, so Cancel and a blank name both add
                ' nothing, and the reload drops the picked row from the grid.
                If initText.Length = 0 Then
                    loadFavs()
                    Exit Sub
                End If
                ' The name is written to the cell before the INSERT, but the reload that follows
                ' replaces the grid rows with the stored ones, which now carry their new favourite
                ' id.
                dg_favs.Rows(rowIndex).Cells(2).Value = initText
                SQL.SQLInsertUpdate("INSERT INTO favorites (good_id, name, is_deleted) VALUES (" & CStr(goodID) & ", '" & Funcs.TextSQL(initText) & "', 0)", True)
                loadFavs()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка добавления строки в форме избранных товаров", ex, True)
        End Try
    End Sub

End Class
End Namespace
