' Builds one shared right-click context menu of checkable column names for a DataGridView and
' persists each column's visibility in Design.xml through CyvaZa settings. createDGCollumnsMenu
' stores the form, grid and secondary name in shared fields, fills the menu and starts the timer.
' The Closing handler, the ItemClicked handler and the timer tick then read those fields to save
' the states, so only one grid's menu is served at a time. Setting keys have the form
' formName[-secondName].gridName.columnName.
Namespace RenviZo.myDesign
Public Class DGViews

    ''' <summary>
    ''' While the menu is open, the timer polls every 100 ms and saves shortly after an item click.
    ''' </summary>
    Private Shared WithEvents t1 As New Timer
    Private Shared WithEvents colMenu As New ContextMenuStrip
    Private Shared zFrm As Form
    Private Shared zDg As DataGridView
    Private Shared zFrmSecondName As String
    ''' <summary>
    ''' Holds the time of the last item click. It is set a year ahead when the menu is built, so the
    ''' timer saves nothing until a click happens.
    ''' </summary>
    Private Shared keyDownTime As Date

    Public Shared Property dgCollumnVisible(frmName As String, iDg As DataGridView, iColName As String) As Boolean
        Get

            ' A stored value counts as visible only if it reads "true", ignoring case; anything
            ' else means hidden.
            Return getParametr(frmName & "." & iDg.Name & "." & iColName).ToLower = "true"
        End Get
        Set(ByVal value As Boolean)
            setParametr(frmName & "." & iDg.Name & "." & iColName, value.ToString)
        End Set
    End Property
    Private Shared Sub setParametr(parm As String, value As String)
        CyvaZa.setSetup("DGCollumnVisible", parm, value, "Design.xml", True)

    End Sub
    Private Shared Function getParametr(param As String) As String
        Dim st = CyvaZa.getSetup("DGCollumnVisible", param, "Design.xml", True)
        ' When getSetup reports "ERROR", the result is "False", so a column without a stored value
        ' reads as hidden.
        If st = "ERROR" Then Return False.ToString
        Return st
    End Function

    Public Shared Sub saveDGCollumnsVisible(iMenu As ContextMenuStrip, frmName As String, iDg As DataGridView)
        Try
            ' Items hidden because their column is missing from the grid are skipped. No setting
            ' is written for them, and the Columns lookup is never made with their names.
            For Each item As ToolStripMenuItem In iMenu.Items
                If item.Visible Then
                    dgCollumnVisible(frmName, iDg, item.Tag.ToString) = item.Checked
                    iDg.Columns(item.Tag.ToString).Visible = item.Checked
                End If

            Next
        Catch ex As Exception
            Dim errMsg As String = "Ошибка сохранения видимости столбца"
            PublicSub.Nlogger.Error(ex, errMsg)
            ZidiumHelper.sendError(ex, errMsg)
        End Try
    End Sub

    Public Shared Sub colMenu_Closing(sender As Object, e As ToolStripDropDownClosingEventArgs) Handles colMenu.Closing
        ' Saving here covers every close reason. Cancelling when an item was clicked keeps the
        ' menu open, so several columns can be toggled in a row. The timer stops only on a real
        ' close.
        saveDGCollumnsVisible(colMenu, zFrm.Name & If(zFrmSecondName.Length > 0, "-" & zFrmSecondName, ""), zDg)
        If e.CloseReason = ToolStripDropDownCloseReason.ItemClicked Then
            e.Cancel = True
        Else
            t1.Stop()

        End If
    End Sub
    Public Shared Sub colM_click() Handles colMenu.ItemClicked
        keyDownTime = Now
    End Sub
    Private Shared Sub t1Tick() Handles t1.Tick
        ' Saves once at least 200 ms have passed since the last click, and again on each later
        ' tick until the menu closes.
        If (Now - keyDownTime).TotalMilliseconds >= 200 Then
            saveDGCollumnsVisible(colMenu, zFrm.Name & If(zFrmSecondName.Length > 0, "-" & zFrmSecondName, ""), zDg)
        End If

    End Sub
    Public Shared Sub createDGCollumnsMenu(sender As Object, e As DataGridViewCellMouseEventArgs, dg As DataGridView, frm As Form,
 Optional extColumns() As DataGridViewColumn = Nothing, Optional secondFromName As String = "")
        Try


            t1.Interval = 100
            t1.Start()
            keyDownTime = Now.AddYears(1)
            zFrm = frm
            zDg = dg
            zFrmSecondName = secondFromName
            If e.Button = MouseButtons.Right Then

                colMenu.ShowCheckMargin = True
            colMenu.ShowImageMargin = False
            colMenu.AutoClose = True
            colMenu.Items.Clear()
                ' Caller-supplied columns come first, then enabled price columns 1 to 5, the
                ' currency price and enabled extra goods columns 1 to 5. Each item's Tag holds the
                ' grid column name used both for lookup and as the setting key.
                If Not IsNothing(extColumns) Then
                    For Each column As DataGridViewColumn In extColumns
                        colMenu.Items.Add(column.HeaderText)
                        colMenu.Items(colMenu.Items.Count - 1).Tag = column.Name

                    Next
                End If
                For i = 1 To 5
                    If CyvaZa.goodsProperty.PriceIsOn(i) Then
                    colMenu.Items.Add(CyvaZa.goodsProperty.PriceName(i))
                    colMenu.Items(colMenu.Items.Count - 1).Tag = "cGoodPrice" & i
                End If
            Next
            If CyvaZa.goodsProperty.PriceCIsOn Then
                colMenu.Items.Add("Цена в валюте")
                colMenu.Items(colMenu.Items.Count - 1).Tag = "cGoodPriceC"
                    End If
                    For i = 1 To 5
                        If CyvaZa.goodsProperty.ExtCollumnIsOn(i) Then

                            colMenu.Items.Add(CyvaZa.goodsProperty.ExtCollumnName(i))
                            colMenu.Items(colMenu.Items.Count - 1).Tag = "cGoodExt" & i
                        End If
                    Next

                    For Each CmItem As ToolStripMenuItem In colMenu.Items
                        CmItem.CheckOnClick = True
                        ' The string indexer returns Nothing for a name the grid lacks. Such items
                        ' are hidden rather than shown with a wrong checked state.
                        Dim dgCol = dg.Columns(CmItem.Tag.ToString)
                        If Not IsNothing(dgCol) Then
                            CmItem.Checked = dgCol.Visible
                        Else CmItem.Visible = False
                        End If
                    Next

                    ' The menu opens at the current mouse position, not at the clicked cell.
                    colMenu.Show(Cursor.Position)

            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при создании меню для выбора столбцов ", ex, True)
        End Try
    End Sub
End Class
End Namespace
