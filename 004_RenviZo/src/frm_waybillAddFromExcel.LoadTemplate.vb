' Restores the Excel waybill-import form's settings from a saved XML template and keeps the price
' controls' enabled state in step with the chosen price source. loadTemplate checks that a
' document and a template are chosen. It then reads one value per control from the template's
' "Main" section, keyed by the control's Name, and applies it. Three group ids are read the same
' way into shared fields and shown on labels. The CheckedChanged handlers run both on user clicks
' and when loadTemplate sets Checked, so enabled states follow the loaded values.
Namespace RenviZo
Partial Public Class frm_waybillAddFromExcel
    Inherits System.Windows.Forms.Form

    Private Sub loadTemplate()
        Try
            ' Both checks exit before any control is touched, so a missing document or template
            ' leaves the form unchanged.
            If txt_pathToExcelFile.TextLength = 0 Then
                MsgBox("Сначала необходимо выбрать документ")
                Exit Sub
            End If
            If cmo_template.Text.Length = 0 Then
                MsgBox("Не выбран шаблон для применения")
                Exit Sub
            End If

            Dim templateName As String = cmo_template.Text
            ' The template file is named after the combo text, e.g. "shop" gives
            ' templatesPath\shop.xml.
            Dim templatePath As String = templatesPath & "\" & templateName & ".xml"

            Dim radioButtons() As RadioButton = {r_activeSheet, r_selectedSheet, r_barcodeAutoGenerate, r_barcodeNextIfEmpty, r_barcodeSetEmptyIfEmpty, r_groupAddToBaseIfNew, r_groupFromCollumn, _
                    r_groupNextIfEmpty, r_groupSet, r_groupSetIfEmpty, r_groupSetIfNew, r_priceFromColumn, r_priceFromInPrice}

            Dim numbers() As NumericUpDown = {num_barcode, num_count, num_name, num_match1, num_match2, num_match3, num_match4, num_group, num_inPrice, num_price, num_priceCoef, num_comment, _
                                              num_ext1, num_ext2, num_ext3, num_ext4, num_ext5, num_price1, num_price2, num_price3, num_priceC, num_roundPriceTo}

            Dim checkBoxes() As CheckBox = {chk_countNextIfEmpty, chk_inPriceNextIfEmpty, chk_PriceNextIfEmpty, chk_ext1NextIfEmpty, chk_ext2NextIfEmpty, chk_ext3NextIfEmpty, chk_ext4NextIfEmpty, chk_ext5NextIfEmpty _
                    , chk_price1NextIfEmpty, chk_price2NextIfEmpty, chk_price3NextIfEmpty, chk_priceCNextIfEmpty, chk_commentNextIfEmpty, chk_roundPrice, chk_forOldGoodsUseOldPrice}

            Dim comboBoxes() As ComboBox = {cmo_match1, cmo_match2, cmo_match3, cmo_match4}

            ' A getSetup result of "ERROR" is treated as a missing key and gives the default. Any
            ' other text must convert, or the cast throws and the Catch reports it, while controls
            ' already set keep their new values.
            For Each elem As RadioButton In radioButtons
                Dim value As String = CyvaZa.getSetup("Main", elem.Name, templatePath, False)
                elem.Checked = If(value = "ERROR", False, CBool(value))
            Next
            For Each elem As NumericUpDown In numbers
                Dim value As String = CyvaZa.getSetup("Main", elem.Name, templatePath, False)
                elem.Value = If(value = "ERROR", 0D, CDec(value))
            Next
            For Each elem As CheckBox In checkBoxes
                Dim value As String = CyvaZa.getSetup("Main", elem.Name, templatePath, False)
                elem.Checked = If(value = "ERROR", False, CBool(value))
            Next
            For Each elem As ComboBox In comboBoxes
                Dim value As String = CyvaZa.getSetup("Main", elem.Name, templatePath, False)
                Dim index As Integer = If(value = "ERROR", -1, CInt(value))
                ' A stored index beyond the list is cleared rather than applied: with 3 items, a
                ' stored 5 gives -1.
                If index > elem.Items.Count - 1 Then
                    elem.SelectedIndex = -1
                Else
                    elem.SelectedIndex = index
                End If
            Next

            Dim value1 As String = CyvaZa.getSetup("Main", "sGroupSet", templatePath, False)
            ' -1 means no group is chosen, and the label then shows the prompt text instead of a
            ' group name from Collections.goodGroupName.
            sGroupSet = If(value1 = "ERROR", -1, CInt(value1))
            lbl_groupSet.Text = If(sGroupSet = -1, "Выбрать", Collections.goodGroupName(sGroupSet))

            Dim value2 As String = CyvaZa.getSetup("Main", "sGroupSetIfEmpty", templatePath, False)
            sGroupSetIfEmpty = If(value2 = "ERROR", -1, CInt(value2))
            lbl_groupSetIfEmpty.Text = If(sGroupSetIfEmpty = -1, "Выбрать", Collections.goodGroupName(sGroupSetIfEmpty))

            Dim value3 As String = CyvaZa.getSetup("Main", "sGroupSetIfNew", templatePath, False)
            sGroupSetIfNew = If(value3 = "ERROR", -1, CInt(value3))
            lbl_groupSetIfNew.Text = If(sGroupSetIfNew = -1, "Выбрать", Collections.goodGroupName(sGroupSetIfNew))
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки шаблона для загрузки накладной из документа", ex, True)
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        loadTemplate()
    End Sub

    Private Sub r_priceFromInPrice_CheckedChanged(sender As Object, e As EventArgs) Handles r_priceFromInPrice.CheckedChanged
        num_priceCoef.Enabled = r_priceFromInPrice.Checked
        chk_roundPrice.Enabled = r_priceFromInPrice.Checked
        ' The rounding target is editable only when rounding is on and the price is derived from
        ' the in-price. chk_roundPrice_CheckedChanged repeats this rule so that a change to either
        ' control keeps it in sync.
        num_roundPriceTo.Enabled = chk_roundPrice.Checked AndAlso r_priceFromInPrice.Checked
    End Sub

    Private Sub r_priceFromColumn_CheckedChanged(sender As Object, e As EventArgs) Handles r_priceFromColumn.CheckedChanged
        ' The price column and its next-if-empty option are enabled only while the price comes
        ' from a column.
        num_price.Enabled = r_priceFromColumn.Checked
        chk_PriceNextIfEmpty.Enabled = r_priceFromColumn.Checked
    End Sub

    Private Sub chk_roundPrice_CheckedChanged(sender As Object, e As EventArgs) Handles chk_roundPrice.CheckedChanged
        num_roundPriceTo.Enabled = chk_roundPrice.Checked AndAlso r_priceFromInPrice.Checked
    End Sub

End Class
End Namespace
