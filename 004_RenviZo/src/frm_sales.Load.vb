' Sets up the sales journal form and keeps its filter controls in step with the database. Load
' checks access first and closes the form if it is cancelled; otherwise it starts the timer,
' translates and sizes the form, and fills the section, user and fiscal filters. Each activation
' re-reads the database to choose which columns and filters to show, and read-only mode hides the
' print, return and delete buttons. Closing saves the layout and stops the timer. Closing either
' date picker reloads the list with the stored filter values.
Namespace RenviZo
Partial Public Class frm_sales
    Inherits System.Windows.Forms.Form

    Private WithEvents menu_return As System.Windows.Forms.ContextMenuStrip

    Private Sub Sales_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Try
            ' The comment column is shown only if at least one non-deleted category needs a
            ' comment; with zero such categories it stays hidden.
            Dim catComment = CInt(SQL.SQLSelect("SELECT COUNT(id) FROM goodsCategories WHERE is_deleted=0 and needComment=1").Tables(0).Rows(0)(0)) > 0
            cComment.Visible = catComment

            lbl_pribl.Visible = summIsVisible
            lbl_textPribl.Visible = summIsVisible

            ' The server filter appears only when this copy runs as the network server.
            group_serverFilter.Visible = netWork.state = netWorkState.server

            ' The fiscal filter is shown only when non-deleted sales hold more than one distinct
            ' is_fiscal value, so a journal with only fiscal sales hides it.
            panel_fiscalFilter.Visible = SQL.SQLSelect("SELECT DISTINCT is_fiscal FROM sales WHERE is_deleted=0").Tables(0).Rows.Count > 1

            ' Установим текущее поле ввода
            My.Forms.Main.curBarcodeField = txt_name_filter

            ' Если в режиме только для чтения - запретим печать, отмену, удаление
            If Main.readOnlyMode Then
                cmd_print.Visible = False : cmd_back.Visible = False : cmd_delete.Visible = False
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка активации журнала продаж", ex, True)
        End Try
    End Sub

    Private Sub Sales_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves the size under the same controls and empty key that setFormSize reads during load.
        formsDesign.saveFormSize(Me, dg_Sales, SplitContainer1, "")
        Timer1.Stop()
    End Sub

    Sub sales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Debug.WriteLine("sales_load")

        Try
            ' If the access check returns the cancel id, the form closes and no further setup
            ' runs.
            If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.sales_journal, -1, False) = defs.authUserId_cancel Then
                Me.Close()
                Exit Sub
            End If

            Timer1.Interval = 100
            Timer1.Start()
            ' downTime is held a year ahead while setup runs and is set to Now only at the end of
            ' a successful load.
            downTime = Now.AddYears(1)

            Me.BackColor = design.backColor

            locate.translateForm(Me, lbl_entries, lbl_goods_count, lbl_pribl, lbl_sale_count, lbl_summ, lbl_clientName)
            miFullSale.Text = locate.getStr(locate.strs.всюПродажу)
            miSelectedGoods.Text = locate.getStr(locate.strs.выбранныеТовары)
            miPrintCashMemo.Text = locate.getStr(locate.strs.чек)
            miPrintDocument.Text = locate.getStr(locate.strs.документ)
            cmd_clearSearch.BackColor = txt_name_filter.BackColor

            formsDesign.setFormSize(Me, dg_Sales, SplitContainer1, "")
            formsDesign.setButtonStyle(Nothing, Nothing, {cmd_back, cmd_categories, cmd_delete, cmd_info, cmd_menu, cmd_print, cmd_search}, Nothing)

            ' A value of -1 means no preset, so the filter panel opens only when a pay method or
            ' client was passed in.
            If _payMethod <> -1 Or _clientId <> -1 Then
                SplitContainer1.Panel1Collapsed = False
            End If
            SplitContainer1.SplitterDistance = GroupBox2.Height + 5

            checkedCategories.Clear()
            cmd_categories.Text = locate.getStr(locate.strs.всеКатегории)

            frm_sections.loadSections(cmo_section)

            ' Index 0 means all users and index 1 means not specified; active users follow from
            ' index 2.
            With cmo_user
                .Items.Clear()
                .Items.Add(locate.getStr(locate.strs.всеПользователи))
                .Items.Add(locate.getStr(locate.strs.неУказан))
                .Items.AddRange(Collections.activeUsers())
                .SelectedIndex = 0
            End With

            cmo_fiscal.SelectedIndex = 0

            cGoodImage.DisplayIndex = 0
            cGoodImage.ImageLayout = DataGridViewImageCellLayout.Zoom
            ' A 1x1 bitmap as the null value makes rows without a picture show blank instead of
            ' the grid's default missing-image icon.
            cGoodImage.DefaultCellStyle.NullValue = New Bitmap(1, 1)

            downTime = Now
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы журнала продаж", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Both date pickers reload on CloseUp, not on every value change, using the filter fields
    ''' already stored on the form.
    ''' </summary>
    Private Sub date_2_ValueChanged(sender As Object, e As EventArgs) Handles date_1.CloseUp, date_2.CloseUp
        ' Обновляем список продаж
        _loadSalesList(Nothing, Nothing, _payMethod, _clientId, _sectionId, _userId, False, _fiscalStatus)
    End Sub
End Class
End Namespace
