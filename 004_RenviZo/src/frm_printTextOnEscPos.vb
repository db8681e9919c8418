Namespace RenviZo
''' <summary>
''' Prints the typed text on the ESC/POS receipt printer through the same non-fiscal path as the
''' receipts (printDocs: initializeNonFiscalPrint, printNonFiscalString, cutNonFiscalDoc).
''' </summary>
Public Class frm_printTextOnEscPos

    Private Sub frm_printTextOnEscPos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(cmd_print, Nothing, Nothing, Nothing)
    End Sub

    Private Sub cmd_print_Click(sender As Object, e As EventArgs) Handles cmd_print.Click
        Try
            ' The stored printer type counts, not the one chosen in the settings window and not
            ' yet saved.
            If CyvaZa.devices.receiptPrinter.type <> CyvaZa.devices.receiptPrinter.types.escPos Then
                MessageBox.Show("В настройках программы не выбран принтер чеков ESC/POS. Выберите его и сохраните настройки.", "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If txt_text.TextLength = 0 Then
                MessageBox.Show(locate.getMsg(locate.stringsForMsgs.неВсеДанныеВведены), "TELLAVEL.Market - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim p As New printDocs
            ' initializeNonFiscalPrint opens the port and has already told the user when it could
            ' not.
            If Not p.initializeNonFiscalPrint() Then Exit Sub

            PublicSub.Nlogger.Debug("Печать произвольного текста на ESC/POS, строк: " & txt_text.Lines.Length)
            ' One printer line per text line, empty lines included; the cut closes the port.
            For Each line As String In txt_text.Lines
                p.printNonFiscalString(line)
            Next
            p.cutNonFiscalDoc()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка печати текста на принтере ESC/POS", ex, True)
        End Try
    End Sub

End Class
End Namespace
