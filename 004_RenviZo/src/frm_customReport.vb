' Report form: on load it takes its background color from CyvaZa.design and runs
' locate.translateForm on itself; the print menu shows a not-available message, while saving hands
' dg_report to exportData.dataGridViewToFile.
Namespace RenviZo
Public Class frm_customReport

    Private Sub frm_customReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.BackColor = CyvaZa.design.backColor

        locate.translateForm(Me, Nothing)

    End Sub

    Private Sub ПечататьToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ПечататьToolStripMenuItem.Click
        MsgBox("Сейчас недоступно")
    End Sub

    Private Sub СохранитьВExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles СохранитьВExcelToolStripMenuItem.Click

        exportData.dataGridViewToFile(dg_report)

    End Sub
End Class
End Namespace
