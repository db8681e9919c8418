' Debounces the goods catalog search: key presses, option clicks, combo changes and the category
' picker all stamp keyDownTime with Now, and Timer1 calls loadGoodsList once that stamp is older
' than CyvaZa.main.searchDelay. The tick then pushes keyDownTime a year ahead, so the list reloads
' once per burst of input. Editing opens a modal card for the single selected good, then re-reads
' that good from active_goods and rewrites only its grid row.
Imports System.IO.File
Imports System.Data.SQLite
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Threading
Imports System.Net.Mail
Imports System.Net.Sockets

Namespace RenviZo
Partial Public Class frm_goodsCatalog
    Inherits System.Windows.Forms.Form

#Region "Automatic timer for searching"
    Private Sub cmd_add_Click(sender As Object, e As EventArgs) Handles cmd_add.Click
        addNewGoodToCatalog()
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            ' While another form is active the tick does nothing and keyDownTime is left as is, so
            ' a pending search runs on the first tick after this form regains focus.
            If Not Me Is Form.ActiveForm Then Exit Sub

            ' With a delay of 500 ms, a key at t and a tick at t+600 give 600 > 500, so the list
            ' loads; moving the stamp a year ahead makes the elapsed time negative until the next
            ' input resets it.
            If (Now - keyDownTime).TotalMilliseconds > CyvaZa.main.searchDelay Then
                keyDownTime = Now.AddYears(1)
                Debug.WriteLine("load catalog: timer tick")
                loadGoodsList()
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка таймера каталога", ex, False)
        End Try

    End Sub
    Private Sub txt_searchQuery_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt_searchQuery.KeyPress
        ' Each keystroke restarts the quiet period, so typing quickly delays the search until the
        ' user pauses.
        keyDownTime = Now
    End Sub
#End Region

    Private Sub editItem() Handles cmd_edit.Click
        Try
            ' Exactly one selected row is required; zero or several rows only show the warning.
            If dg_goodsList.SelectedRows.Count <> 1 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.должнаБытьВыбранаОднаЗапись), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim goodId As Integer = dg_goodsList.SelectedRows(0).Cells(0).Value
            ' The Using block disposes the card after ShowDialog returns, so the row refresh below
            ' runs only once the dialog has closed.
            Using goodCard As New frm_goodCard
                With goodCard
                    ._goodId = goodId
                    ._authUserId = _authUserId
                    .ShowDialog()
                End With
            End Using

            ' Only the edited row is refreshed, which keeps the selection and scroll position
            ' instead of reloading the whole list.
            loadInfoForSelectedGood(goodId)

        Catch ex As Exception
            frm_errorMsg.error("Ошибка редактирования товара", ex, True)
        End Try

    End Sub
    Private Sub loadInfoForSelectedGood(goodId As Integer)
        Try
            Dim tbl As DataTable = SQL.SQLSelect("SELECT id, barcode, group_name, name, price, stock, digits, price1, price2, price3, priceC, ext1, ext2, ext3, ext4, ext5, comment FROM active_goods WHERE id=" & goodId).Tables(0)
            ' Rows(0) throws if the good is no longer in active_goods, and that error is reported
            ' by the catch below.
            Dim row As DataRow = tbl.Rows(0)
            Dim barcode As String = row.Item(1).ToString
            Dim groupName As String = row.Item(2).ToString
            Dim name As String = row.Item(3).ToString
            Dim price As Decimal = row.Item(4)
            Dim count As Decimal = row.Item(5)
            Dim price1 As Decimal = row.Item(7)
            Dim price2 As Decimal = row.Item(8)
            Dim price3 As Decimal = row.Item(9)
            Dim priceC As Decimal = row.Item(10)
            Dim ext1 As String = row.Item(11).ToString
            Dim ext2 As String = row.Item(12).ToString
            Dim ext3 As String = row.Item(13).ToString
            Dim ext4 As String = row.Item(14).ToString
            Dim ext5 As String = row.Item(15).ToString
            Dim comment As String = row.Item("comment").ToString

            Dim gRow As DataGridViewRow = dg_goodsList.SelectedRows(0)

            ' The array order fills grid columns 1 to 14, which differs from the SELECT order:
            ' ext1 to ext5 go into columns 4 to 8, ahead of stock and the prices.
            Dim values() As Object = {barcode, groupName, name, ext1, ext2, ext3, ext4, ext5, count, price, price1, price2, price3, priceC}
            For i As Integer = 1 To 14
                gRow.Cells(i).Value = values(i - 1)
            Next
            gRow.Cells(cGoodComment.Index).Value = comment

        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки данных о выбранном товаре", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' A change to any search option restarts the debounce instead of searching at once.
    ''' </summary>
    Private Sub startSearch() Handles chk_searchInName.Click, chk_searchInBarcode.Click, chk_searchInId.Click, chk_ext1.Click, chk_ext2.Click, chk_ext3.Click, chk_ext4.Click, chk_ext5.Click, r_fullSearch.Click, r_usualSearch.Click, chk_downOfMinimum.Click, chk_nameWithErrors.Click
        keyDownTime = Now
    End Sub
    Private Sub txt_cost_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_cost.KeyPress, txt_count.KeyPress
        ' The keystroke is suppressed whenever numericInTextbox returns True.
        e.Handled = CheckValues.numericInTextbox(sender, e, 10, False, 2)
        keyDownTime = Now
    End Sub

    Private Sub cmo_summOptions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmo_summOptions.SelectedIndexChanged, cmo_dubles.SelectedIndexChanged, cmo_countOption.SelectedIndexChanged
        keyDownTime = Now
    End Sub

    ' список категорий
    Private Sub cmd_goodsGroups_Click(sender As Object, e As EventArgs) Handles cmd_goodsGroups.Click
        ' After the category picker returns, the debounce restarts so the chosen categories take
        ' effect on a later tick.
        frm_CategorySelect._getGrups(cmd_goodsGroups, checkedCategories, True)
        keyDownTime = Now
    End Sub

End Class
End Namespace
