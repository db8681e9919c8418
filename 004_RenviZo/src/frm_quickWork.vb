Namespace RenviZo
''' <summary>
''' Quick-service dialog of the cafe (CyvaZa.cafe.quickWork). Sens_main's OK button only fills it
''' and shows it; saving the order and taking payment happen here, on the Sens_main that owns it,
''' the same way Sens_main does it without quick mode: saveOrder, then Saling, then NewOrder.
''' </summary>
Public Class frm_quickWork

    ''' <summary>
    ''' The cafe window that opened the dialog (ShowDialog(Me)); its default instance otherwise.
    ''' </summary>
    Private Function cafeForm() As Sens_main
        Dim f As Sens_main = TryCast(Me.Owner, Sens_main)
        If IsNothing(f) Then f = Sens_main
        Return f
    End Function

    Private Sub frm_quickWork_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, lbl_summ, txt_nal, txt_table, txt_people)
        cmd_pay.Text = locate.getStr(locate.strs.оплатить)
        cmd_save.Text = locate.getStr(locate.strs.сохранить)
        formsDesign.setButtonStyle(cmd_pay, cmd_cancel, New Button() {cmd_save}, Nothing)
    End Sub

    Private Sub frm_quickWork_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txt_nal.Select()
        txt_nal.SelectAll()
    End Sub

    ''' <summary>
    ''' Copies the table, persons and cash into the cafe window. False when a shown field is
    ''' empty; nothing is copied then.
    ''' </summary>
    Private Function applyToOrder(f As Sens_main) As Boolean
        If panel_tablesAndPerson.Visible Then
            If txt_table.TextLength = 0 OrElse Not IsNumeric(txt_table.Text) Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоУказатьНомерСтолика), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            If txt_people.TextLength = 0 OrElse Not IsNumeric(txt_people.Text) Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоУказатьКоличествоПерсон), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            f.lbl_table.Text = CInt(txt_table.Text).ToString
            f.lbl_peoples.Text = CInt(txt_people.Text).ToString
        Else
            ' With tables and persons switched off an order is table 0 for one person, as in
            ' Sens_main.
            f.lbl_table.Text = "0"
            f.lbl_peoples.Text = "1"
        End If
        ' Empty or non-numeric cash counts as 0, which Saling takes as "paid exactly".
        f.txt_nal.Text = If(IsNumeric(txt_nal.Text), txt_nal.Text, "0")
        Return True
    End Function

    ''' <summary>
    ''' Сохраняет заказ без оплаты и начинает новый
    ''' </summary>
    Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
        Try
            Dim f As Sens_main = cafeForm()
            If Not applyToOrder(f) Then Exit Sub
            If Not f.saveOrder() Then Exit Sub
            f._isNewOrder = False
            f.NewOrder()
            Me.Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при сохранении заказа в режиме быстрого обслуживания", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Сохраняет заказ и оплачивает его
    ''' </summary>
    Private Sub cmd_pay_Click(sender As Object, e As EventArgs) Handles cmd_pay.Click
        Try
            Dim f As Sens_main = cafeForm()
            If Not applyToOrder(f) Then Exit Sub
            ' The order is written first, so the sale closes an order that exists (closeOrder
            ' updates cafe_orders by the number saveOrder put into lbl_order).
            If Not f.saveOrder() Then Exit Sub
            f._isNewOrder = False
            ' A failed payment keeps the saved order in the basket, as Sens_main does.
            If f.Saling(True) Then
                f.NewOrder()
            End If
            Me.Close()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при оплате заказа в режиме быстрого обслуживания", ex, True)
        End Try
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Me.Close()
    End Sub

    Private Sub txt_nal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nal.KeyPress
        e.Handled = CheckValues.numericInTextbox(sender, e, 10, False, 2)
    End Sub

    Private Sub txt_table_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_table.KeyPress, txt_people.KeyPress
        e.Handled = CheckValues.numericInTextbox(sender, e, 3, False, 0)
    End Sub

    Private Sub txt_nal_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_nal.MouseUp
        If CyvaZa.cafe.isTouchScreen Then
            numboard.ShowBoard(locate.getStr(locate.strs.сумма), False)
            txt_nal.Text = If(numboard.txt_pass.Text.Length = 0, "0", numboard.txt_pass.Text)
        End If
    End Sub

    Private Sub txt_table_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_table.MouseUp
        If CyvaZa.cafe.isTouchScreen Then
            numboard.txt_pass.PasswordChar = ""
            numboard.Text = "Столик"
            numboard.cmd_dot.Enabled = False
            numboard.ShowDialog()
            txt_table.Text = If(numboard.txt_pass.Text.Length = 0, "0", numboard.txt_pass.Text)
        End If
    End Sub

    Private Sub txt_people_MouseUp(sender As Object, e As MouseEventArgs) Handles txt_people.MouseUp
        If CyvaZa.cafe.isTouchScreen Then
            numboard.txt_pass.PasswordChar = ""
            numboard.Text = "Посетители"
            numboard.cmd_dot.Enabled = False
            numboard.ShowDialog()
            txt_people.Text = If(numboard.txt_pass.Text.Length = 0, "1", numboard.txt_pass.Text)
        End If
    End Sub

End Class
End Namespace
