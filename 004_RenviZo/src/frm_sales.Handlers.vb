' Event handlers for the sales form: hover hints on the return and delete buttons, an image viewer
' opened from the sales grid, closing on Escape, reloading the sales list by the fiscal filter,
' and clearing the name filter. The fiscal reload reuses the payment, client, section and user
' filters held in the form's fields, so only the fiscal choice changes between loads.
Imports System.Data.SQLite
Imports System.Math
Imports Newtonsoft.Json
Imports Zidium.Api
Imports System.Xml.XPath
Imports RenviZo.tellavel.db.waybills
Imports RenviZo.tellavel.db.goodsAndCategories
Imports RenviZo.tellavel.db.SalesAndReturns

Namespace RenviZo
Partial Public Class frm_sales
    Inherits System.Windows.Forms.Form

    Private Sub cmd_back_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_back.MouseHover
        Funcs.showTip("Возврат от покупателя", "Нажмите, чтобы оформить возврат от покупателя.", cmd_back, ToolTipIcon.Info, True, Funcs.TipPosition.bottom)
    End Sub

    Private Sub cmd_delete_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_delete.MouseHover
        Funcs.showTip("Удаление продажи", "Нажмите, чтобы удалить продажу (платежи и возвраты по ней)." + Chr(13) + Chr(10) + _
                      "Будьте внимательны. Удаленные продажи не подлежат восстановлению!", cmd_delete, ToolTipIcon.Warning, True, Funcs.TipPosition.bottom)
    End Sub

    Private Sub dg_Sales_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_Sales.CellContentClick
        ' A RowIndex of -1 is the header row, which holds no good id, so header clicks are
        ' ignored.
        If e.RowIndex > -1 Then
            If e.ColumnIndex = cGoodImage.Index Then
                Dim f As New frm_goodImage
                ' The good id comes from the clicked row's id column, not from the image cell
                ' itself.
                f._show(CInt(dg_Sales.Rows(e.RowIndex).Cells(cGoodId.Index).Value))
            End If
        End If
    End Sub

    Private Sub Sales_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Private Sub cmo_fiscal_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmo_fiscal.DropDownClosed
        ' The list index becomes the last load argument: index 1 gives 1, index 2 gives 0, and any
        ' other index, including none selected, keeps -1.
        Dim i As Integer = -1
        Select Case cmo_fiscal.SelectedIndex
            Case 1
                i = 1
            Case 2
                i = 0
        End Select

        _loadSalesList(Nothing, Nothing, _payMethod, _clientId, _sectionId, _userId, False, i)
    End Sub

    Private Sub cmd_clearSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_clearSearch.Click
        Me.txt_name_filter.Clear()
        ' Focus goes back to the emptied box so a new filter can be typed at once.
        Me.txt_name_filter.Select()
    End Sub

    Private Sub cmo_user_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cmo_user.SelectedIndexChanged

    End Sub

End Class
End Namespace
