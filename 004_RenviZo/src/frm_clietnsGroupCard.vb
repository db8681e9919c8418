Option Explicit On
Imports RenviZo.tellavel.db.clientsAndGroups

Namespace RenviZo
''' <summary>
''' A modal dialog for editing a client group. _show loads the group into the controls and opens the
''' form modally. After a validated save it writes the values back and calls save. The result field
''' links the two: only cmd_ok_Click sets it to True, and only after checkValues passes. A credit
''' limit of -1 appears as an empty box, and an empty box is stored back as -1.
''' </summary>
Public Class frm_clietnsGroupCard
    Private result As Boolean = False

    ''' <summary>
    ''' Returns True only when the user saved, in which case the passed group is changed and saved;
    ''' otherwise it is left untouched.
    ''' </summary>
    Public Function _show(ByVal group As group) As Boolean
        locate.translateForm(Me)
        formsDesign.setButtonStyle(cmd_ok, cmd_cancel)
        Me.BackColor = CyvaZa.design.backColor
        ' The order is what lets a combo index equal the group's price column number in both
        ' directions.
        Dim priceNames() As String = {locate.getStr(locate.strs.основнаяРозничнаяЦена), _
                                      CyvaZa.goodsProperty.PriceName(1), _
                                      CyvaZa.goodsProperty.PriceName(2), _
                                      CyvaZa.goodsProperty.PriceName(3), _
                                      CyvaZa.goodsProperty.PriceName(4), _
                                      CyvaZa.goodsProperty.PriceName(5) _
                                      }
        Me.cmo_priceColumn.Items.Clear()
        Me.cmo_priceColumn.Items.AddRange(priceNames)
        ' Index 0 is the main retail price and 1 to 5 the named columns, so priceColumn outside 0
        ' to 5 throws.
        Me.cmo_priceColumn.SelectedIndex = group.priceColumn
        Me.txt_name.Text = group.name
        Me.txt_maxCreditSum.Text = If(group.maxCreditSumm = -1, "", group.maxCreditSumm.ToString("N2"))
        ' A discount outside the control's range, 0 to 100 by default, throws.
        Me.num_discount.Value = group.discount
        Me.chk_nonUseBonuses.Checked = group.nonUseBonus
        ' Hiding OK leaves no path that sets result, so a read-only session never saves.
        If Main.readOnlyMode Then Me.cmd_ok.Visible = False

        Me.ShowDialog()
        ' Only a validated Save sets result; any other close saves nothing.
        If result Then
            With group
                .name = Me.txt_name.Text
                .discount = Me.num_discount.Value
                .priceColumn = Me.cmo_priceColumn.SelectedIndex
                .nonUseBonus = Me.chk_nonUseBonuses.Checked
                ' CDec runs only after checkValues has accepted the text as numeric.
                .maxCreditSumm = If(Me.txt_maxCreditSum.TextLength = 0, -1D, CDec(Me.txt_maxCreditSum.Text))
                .save()
            End With
        End If
        Return result
    End Function

    ''' <summary>
    ''' Stops at the first failure and shows a tip on that control; for example, the name "Shop" (4
    ''' characters) fails before the credit sum is checked.
    ''' </summary>
    Private Function checkValues() As Boolean
        If Me.txt_name.TextLength < 5 Then
            showTip("Слишком короткое название", "Название группы должно быть не менее 5 символов", Me.txt_name)
            Return False
        End If
        ' Empty text passes and is later stored as -1; otherwise the text must satisfy IsNumeric.
        If Me.txt_maxCreditSum.TextLength > 0 And Not IsNumeric(Me.txt_maxCreditSum.Text) Then
            showTip("Некорректное значение", "Поле должно быть пустым или содержать число", Me.txt_maxCreditSum)
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' A failed check keeps the dialog open so the user can correct the field.
    ''' </summary>
    Private Sub cmd_ok_Click(sender As System.Object, e As System.EventArgs) Handles cmd_ok.Click
        If Me.checkValues Then
            Me.result = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clearing result makes _show skip the write-back.
    ''' </summary>
    Private Sub cmd_cancel_Click(sender As System.Object, e As System.EventArgs) Handles cmd_cancel.Click
        Me.result = False
        Me.Close()
    End Sub

End Class
End Namespace
