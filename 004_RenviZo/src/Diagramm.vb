' Drives a chart window. On load it turns on legend entries and value labels for every series of
' Chart1, applies the shared background colour and the form translation, fixes the X axis step at
' one, and fills cmo_view with four view names. Picking a name rewrites the series chart types.
' The 3D box toggles 3D on the first chart area, and the print button shows page setup and then a
' preview. Errors go to frm_errorMsg.error with a message text.
Namespace RenviZo
Public Class Diagramm

    Private Sub cmo_view_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmo_view.SelectedIndexChanged
        Try

            ' Line and Column restyle every series through index i, while Pie and S-Column touch
            ' only series 0 and 1, so any further series keep their previous type. With no
            ' selection, SelectedItem.ToString throws and the Catch reports it.
            Dim sec_cnt As Integer = Chart1.Series.Count

            For i As Integer = 0 To sec_cnt - 1

                Select Case cmo_view.SelectedItem.ToString
                    Case "Line"
                        Chart1.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        Chart1.Series(i).MarkerSize = 7
                        Chart1.Series(i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        Chart1.Series(i).BorderWidth = 3
                        ' Series 1 is re-enabled because choosing Pie hides it, leaving only
                        ' series 0 in the pie.
                        If sec_cnt > 1 Then Chart1.Series(1).Enabled = True
                    Case "Pie"
                        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Pie
                        Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                        If sec_cnt > 1 Then Chart1.Series(1).Enabled = False
                    Case "Column"
                        Chart1.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Column
                        Chart1.Series(i).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                        If sec_cnt > 1 Then Chart1.Series(1).Enabled = True
                    Case "S-Column"
                        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.StackedColumn
                        ' Series 1 becomes a plain column beside the stacked series 0.
                        If sec_cnt > 1 Then Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Column
                        Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        If sec_cnt > 1 Then Chart1.Series(1).Enabled = True
                End Select


            Next

        Catch msgex As Exception
            Dim msg_text As String = "Ошибка при изменении типа диаграммы"
            frm_errorMsg.error(msg_text, msgex, True)
        End Try
    End Sub

    Private Sub Diagramm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim n As Integer
            For n = 0 To Chart1.Series.Count - 1
                Chart1.Series(n).IsVisibleInLegend = True
                Chart1.Series(n).IsValueShownAsLabel = True
                Chart1.Series(n).LabelBackColor = Color.LightYellow
                Chart1.Visible = True
            Next n

            Me.BackColor = CyvaZa.design.backColor
            locate.translateForm(Me, Nothing)
            ' An interval of 1 puts a label at every unit step of the X axis instead of letting
            ' the chart skip values.
            Chart1.ChartAreas(0).AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.FixedCount
            Chart1.ChartAreas(0).AxisX.Interval = 1


            ' These strings must match the Case labels in cmo_view_SelectedIndexChanged exactly,
            ' or a selection changes nothing.
            cmo_view.Items.Clear()
            With cmo_view.Items
                .Add("Line")
                .Add("Pie")
                .Add("Column")
                .Add("S-Column")
            End With
        Catch msgex As Exception
            Dim msg_text As String = "Ошибка при загрузке диаграммы"
            frm_errorMsg.error(msg_text, msgex, True)
        End Try
    End Sub

    Private Sub chk_3d_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_3d.CheckedChanged
        Chart1.ChartAreas(0).Area3DStyle.Enable3D = chk_3d.Checked
    End Sub

    Private Sub cmd_print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_print.Click
        ' Page setup runs first so the chosen paper settings are used by the preview.
        Chart1.Printing.PageSetup()
        Chart1.Printing.PrintPreview()
    End Sub
End Class
End Namespace
