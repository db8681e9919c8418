' A modal dialog that lists the .frx files in a given folder by name, without extension, and
' returns the one the user picks. Callers use _show, which fills the list, preselects the first
' entry, blocks on ShowDialog and then returns selectedTemplate. The button, double-click and key
' handlers set that field before closing the form.
Imports System.IO

Namespace RenviZo
Public Class frm_selectFRtemplate
    ''' <summary>
    ''' Value returned by _show; empty means cancelled, no templates found, or a load error.
    ''' </summary>
    Dim selectedTemplate As String = String.Empty
    Private Sub frm_selectFRtemplate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = CyvaZa.design.backColor
        locate.translateForm(Me, Nothing)
        formsDesign.setButtonStyle(Me.cmd_saveSettings, Me.cmd_cancel, Nothing, Nothing)
    End Sub

    Public Function _show(templatePath As String, Optional canEdit As Boolean = False) As String
        Try
            ' Reset so a reused form instance does not return an earlier pick when the window is
            ' closed without choosing.
            selectedTemplate = String.Empty
            list_templates.Items.Clear()
            Dim templates As String() = System.IO.Directory.GetFiles(templatePath, "*.frx")
            If templates.Length = 0 Then
                MessageBox.Show("Для печати данного документа не найдены подходящие шаблоны. ", "TELLAVEL.Market - выбор шаблона", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return String.Empty
            End If
            For Each template In templates
                list_templates.Items.Add(System.IO.Path.GetFileNameWithoutExtension(template))
            Next
            ' Safe because the empty case has already returned above.
            list_templates.SelectedIndex = 0
            Me.ShowDialog()
            Return selectedTemplate
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки списка шаблонов", ex, True)
            Return String.Empty
        End Try
    End Function

    Private Sub do_cancel() Handles cmd_cancel.Click
        Me.selectedTemplate = String.Empty
        Me.Close()
    End Sub

    Private Sub do_print() Handles cmd_saveSettings.Click, list_templates.MouseDoubleClick
        If list_templates.SelectedItems.Count = 1 Then
            ' Restores the extension stripped for display, so "invoice" becomes "invoice.frx", a
            ' bare file name rather than a full path.
            Me.selectedTemplate = list_templates.SelectedItem.ToString + ".frx"
            Me.Close()
        Else
            MessageBox.Show("Необходимо выбрать шаблон из списка", "TELLAVEL.Market" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub cmd_cancel_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmd_cancel.KeyDown
    End Sub

    Private Sub frm_selectFRtemplate_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Escape reuse the button handlers.
        Select Case e.KeyValue
            Case Keys.Enter
                do_print()
            Case Keys.Escape
                do_cancel()
        End Select
    End Sub
End Class
End Namespace
