' Collects a table number and a guest count for Sens_main, either typed or, on touch screens,
' entered through the modal numboard pad. Confirming copies both values to Sens_main's labels and
' closes the form. On load the form is colored, translated and styled. Once shown, a table value
' of "0" opens the pad for the table straight away.
Namespace RenviZo
Public Class Tables
    Private Sub txt_peoples_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txt_peoples.KeyPress, txt_table.KeyPress
        ' One key filter serves both boxes. A True result marks the key as handled, so the
        ' character never reaches the box.
        e.Handled = CheckValues.numericInTextbox(sender, e, 3, False, 0)
    End Sub

    Private Sub txt_peoples_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txt_peoples.MouseUp
        If CyvaZa.cafe.isTouchScreen Then
            numboard.txt_pass.PasswordChar = ""
            numboard.Text = "Посетители"
            numboard.cmd_dot.Enabled = False
            numboard.ShowDialog()
            ' Closing the pad with nothing entered falls back to one guest.
            If numboard.txt_pass.Text.Length = 0 Then
                txt_peoples.Text = "1"
            Else
                txt_peoples.Text = numboard.txt_pass.Text
            End If
        End If
    End Sub

    Private Sub inputTableNumber() Handles txt_table.MouseUp

        If CyvaZa.cafe.isTouchScreen Then

            numboard.txt_pass.PasswordChar = ""
            numboard.Text = "Столик"
            numboard.cmd_dot.Enabled = False
            numboard.ShowDialog()
            ' An empty entry sets "0", the same value Tables_Shown treats as no table chosen.
            If numboard.txt_pass.Text.Length = 0 Then
                txt_table.Text = "0"
            Else
                txt_table.Text = numboard.txt_pass.Text
            End If
        End If
    End Sub

    Private Sub cmd_ok_Click(sender As Object, e As System.EventArgs) Handles cmd_ok.MouseUp
        ' Only emptiness is checked, so a table of "0" still passes and is copied.
        If txt_peoples.TextLength = 0 Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоУказатьКоличествоПерсон), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txt_table.TextLength = 0 Then
            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.необходимоУказатьНомерСтолика), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Sens_main.lbl_table.Text = txt_table.Text
        Sens_main.lbl_peoples.Text = txt_peoples.Text
        Me.Close()
    End Sub

    Private Sub cmd_personMinus_Click(sender As System.Object, e As System.EventArgs) Handles cmd_personMinus.Click
        changePersonsCount(False)
    End Sub

    Private Sub cmd_personPlus_Click(sender As System.Object, e As System.EventArgs) Handles cmd_personPlus.Click
        changePersonsCount(True)
    End Sub

    Private Sub changePersonsCount(ByVal isPlus As Boolean)
        Dim currentValue As Integer = 0
        ' TryParse leaves currentValue at 0 for non-numeric text. For example, "abc" plus gives
        ' "1", "3" minus gives "2", and "1" minus stays "1".
        Integer.TryParse(txt_peoples.Text, currentValue)
        If isPlus Then
            currentValue = currentValue + 1
        Else
            If currentValue > 1 Then
                currentValue = currentValue - 1
            End If
        End If
        txt_peoples.Text = currentValue.ToString
    End Sub

    Private Sub Tables_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, New Object() _
                             {cmd_personMinus, cmd_personPlus, _
                              txt_peoples, txt_table})
        formsDesign.setButtonStyle(cmd_ok, Nothing, Nothing, Nothing)
    End Sub

    Private Sub Tables_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' The pad opens only on touch screens, because inputTableNumber checks isTouchScreen
        ' first.
        If txt_table.Text = "0" Then
            inputTableNumber()
        End If
    End Sub

End Class
End Namespace
