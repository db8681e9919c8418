' Lists the sale points found as .info files directly under remoteControl.dataPath, skipping the
' point whose file name matches the getTellavelID("key.tellavel") result. Clicking OK puts the
' chosen point's ID into selectedPoint. The salePoints array keeps the IDs in step with the
' combo-box indexes.
Imports System
Imports System.IO


Namespace RenviZo
Public Class frm_selectPoint
    Public selectedPoint As String
    ''' <summary>
    ''' Row 0 holds each point ID, which is the file name with ".info" removed, and row 1 holds the
    ''' file's text. Column n belongs to combo item n.
    ''' </summary>
    Private salePoints(,) As String

    Private Sub frm_selectPoint_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Me.BackColor = design.backColor
            translateForm(Me, Nothing)
            cmo_point.Items.Clear()
            Dim iter As Integer = 0
            For Each infoFile As String In System.IO.Directory.GetFiles(remoteControl.dataPath, "*.info", SearchOption.TopDirectoryOnly)
                Dim sText As String = File.ReadAllText(infoFile)
                Dim pointGBSID As String = Replace(FileIO.FileSystem.GetName(infoFile), ".info", "")
                If getTellavelID("key.tellavel") <> pointGBSID Then
                    ' ReDim Preserve can only grow the last dimension, so points are stored along
                    ' the columns.
                    ReDim Preserve salePoints(1, iter)
                    salePoints(0, iter) = pointGBSID
                    salePoints(1, iter) = sText
                    cmo_point.Items.Add(sText)
                    iter += 1
                End If
            Next

        Catch ex As Exception
            Dim msg As String = "Ошибка при загрузке списка торговых точек"
            frm_errorMsg._showError(msg, ex)
        End Try
    End Sub

    Private Sub cmd_ok_Click(sender As System.Object, e As System.EventArgs) Handles cmd_ok.Click
        ' If nothing is selected the form stays open and selectedPoint keeps its earlier value.
        If cmo_point.SelectedIndex < 0 Then Exit Sub
        selectedPoint = salePoints(0, cmo_point.SelectedIndex)
        Me.Close()
    End Sub

End Class
End Namespace
