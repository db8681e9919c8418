Namespace RenviZo
Public Class frm_selectEGAISwaybill
    ''' <summary>
    ''' Cached waybill list, refilled from egais.getEgaisWaybills_new on load, on refresh and after
    ''' a status reset. loadWaybillsList only filters and displays it, and selectWaybill looks
    ''' entries up in it by utmAddress.
    ''' </summary>
    Dim waybills As New List(Of entity.egais.waybill)
    ''' <summary>
    ''' Card form passed in by _show and handed on to frm_waybillAddFromEgais._show when a waybill
    ''' is picked.
    ''' </summary>
    Dim waybillForm As frm_waybillCard

    Private Sub frm_selectEGAISwaybill_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        ' Unchecking the box before the first load means the grid opens showing only waybills with
        ' status new.
        chk_showAll.Checked = False
        setButtonStyle(cmd_save, cmd_cancel, Nothing, Nothing)
        waybills = egais.getEgaisWaybills_new()
        loadWaybillsList()
    End Sub

    ''' <summary>
    ''' The card form is stored before ShowDialog so selectWaybill can use it; the call blocks until
    ''' the dialog closes.
    ''' </summary>
    Public Sub _show(waybillForm As frm_waybillCard)
        Me.waybillForm = waybillForm
        ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the cached list without fetching again, so call it after changing
    ''' waybills or chk_showAll.
    ''' </summary>
    Private Sub loadWaybillsList()
        Try
            dg_waybills.Rows.Clear()
            For Each w In waybills
                ' A waybill is shown if its status is new or the checkbox is ticked; Or evaluates
                ' both sides.
                If w.status = entity.egais.waybillStatuses.[new] Or chk_showAll.Checked = True Then
                    ' Column order must match the grid, because utmAddress is read back through
                    ' cWbPath and regId through cWbRedId. The amount sums quantity times price, so
                    ' items of 2 at 3 and 1 at 10 give 16.
                    dg_waybills.Rows.Add(w.utmAddress, w.form2.regId, w.Date, w.number, w.shipper.name, w.goods.Count, w.goods.Sum(Function(g) g.quantity), w.goods.Sum(Function(g) g.quantity * g.price), w.statusText)

                    ' Red is the default for every status other than new (green) and old (blue).
                    Dim statusColor As Color = Color.Red
                    Select Case w.status
                        Case entity.egais.waybillStatuses.[new] : statusColor = Color.Green
                        Case entity.egais.waybillStatuses.old : statusColor = Color.Blue
                    End Select
                    ' The row just added is the last one, so Rows.Count - 1 targets it.
                    For Each c As DataGridViewCell In dg_waybills.Rows(dg_waybills.Rows.Count - 1).Cells
                        c.Style.ForeColor = statusColor
                    Next
                End If
            Next
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при попытке загрузке накладных из ЕГАИС")
            frm_errorMsg.error("Ошибка при попытке загрузить накладные из ЕГАИС", ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Close()
    End Sub

    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
        selectWaybill()
    End Sub

    Private Sub selectWaybill()
        Try
            If dg_waybills.SelectedRows.Count <> 1 Then
                MessageBox.Show("Для добавления необходимо выбрать 1 накладную", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim path As String = dg_waybills.SelectedRows(0).Cells(cWbPath.Index).Value.ToString
            ' The utmAddress cell identifies the cached waybill. First throws when nothing
            ' matches, and that lands in the Catch below.
            Dim w = waybills.Where(Function(x) x.utmAddress = path).First

            ' Only new waybills can be taken, even when the show-all box lists others.
            If w.status <> entity.egais.waybillStatuses.[new] Then MessageBox.Show("Можно выбрать только накладную, имеющую статус 'Новая накладная'", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub

            ' Loading needs the form2 document address. When it is empty, the user is told to try
            ' later and nothing is opened.
            If w.form2.utmAddress.Length = 0 Then
                MessageBox.Show("Не найден путь к Справке Б ТТН, накладная не может быть загружена. Попробуйте выполнить действие позже. ", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The dialog closes only when the add form returns True; otherwise the list stays open
            ' for another choice.
            If frm_waybillAddFromEgais._show(w, waybillForm) Then Close()
        Catch ex As Exception
            Nlogger.Error(ex, "Ошибка при передаче данных из списка накладных ЕГАИС в форму настроек")
            frm_errorMsg.error("Ошибка при передаче данных из списка накладных ЕГАИС в форму настроек", ex, True)
        End Try
    End Sub

    Private Sub dg_waybills_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_waybills.CellContentDoubleClick
        selectWaybill()
    End Sub

    Private Sub cmd_edit_Click(sender As Object, e As EventArgs) Handles cmd_edit.Click
        ' Fetches again from the source, unlike chk_showAll, which only re-filters the cached
        ' list.
        waybills = egais.getEgaisWaybills_new()
        loadWaybillsList()
    End Sub

    Private Sub chk_showAll_Click(sender As Object, e As EventArgs) Handles chk_showAll.Click
        loadWaybillsList()
    End Sub

    Private Sub lbl_resendTTN_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl_resendTTN.LinkClicked
        Try
            ' Builds a QueryNATTN request whose owner and single parameter are both the configured
            ' fsrar_id.
            Dim queryDocs As New egaisSchema.Documents With {
                                                            .Owner = New egaisSchema.SenderInfo With {.FSRAR_ID = CyvaZa.main.egais.fsrar_id},
                                                            .Document = New egaisSchema.DocBody With {
                                                                                                        .ItemElementName = egaisSchema.ItemChoiceType.QueryNATTN,
                                                                                                        .Item = New egaisSchema.QueryParameters With {.Parameters = {New egaisSchema.Parameter With {.Name = "КОД", .Value = CyvaZa.main.egais.fsrar_id}}}
                                                                                                        }
                                                            }

            ' The request goes to a fixed file under AppDataPath, so each click overwrites the
            ' previous one before it is sent to /opt/in/QueryNATTN.
            Dim path = Funcs.Paths.AppDataPath & "\egais\to_send\QueryNATTN.xml"
            xmlHelper.serialize(queryDocs, path)

            ' Only result is checked. On success the message tells the user to check the list
            ' again later, since this click does not reload it.
            If egais.sendFileCmd("/opt/in/QueryNATTN", path).result = False Then
                MessageBox.Show("При отправке запроса возникла ошибка. ", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Запрос необработанных накладных отправлен в ЕГАИС. Проверьте список накладных через 10-15 минут.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка отправки запроса на повторную отправку накладных", ex, True)
        End Try
    End Sub

    Private Sub cmd_delete_Click(sender As Object, e As EventArgs) Handles cmd_delete.Click
        ' Pops add_menu at the button's lower-left corner; its miResetStatus item does the reset.
        add_menu.Show(bottomLeftCorner(cmd_delete))
    End Sub

    Private Sub miResetStatus_Click(sender As Object, e As EventArgs) Handles miResetStatus.Click
        If dg_waybills.SelectedRows.Count <> 1 Then
            MessageBox.Show("Необходимо выбрать 1 накладную", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim regBId As String = dg_waybills.SelectedRows(0).Cells(cWbRedId.Index).Value.ToString
        ' Only registration IDs starting with "TTN-" are accepted for the delete below.
        If regBId.StartsWith("TTN-") = False Then MessageBox.Show("Рег.ИД накладной имеет некорректный формат", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub

        ' The status is reset by deleting the egaisTTN row for this regBId, with single quotes
        ' doubled inside the built SQL. On success the list is fetched again so the new status
        ' shows.
        If SQL.SQLInsertUpdate("delete from egaisTTN where regBId='" & regBId.Replace("'", "''") & "'", False) Then
            MessageBox.Show("Статус накладной сброшен", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Information)
            waybills = egais.getEgaisWaybills_new()
            loadWaybillsList()
        Else
            MessageBox.Show("Не удалось сбросить статус накладной", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
End Namespace
