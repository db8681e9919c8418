Imports RenviZo.myDesign
Namespace RenviZo
Public Class formsDesign

    ''' <summary>
    ''' Restores what saveFormSize stored under the same composed form name. Any exception, such as
    ''' CInt on non-numeric text, jumps to the Catch and leaves every later setting unapplied.
    ''' </summary>
    Public Shared Sub setFormSize(iForm As Form,
                                  Optional ByVal DGView As DataGridView = Nothing,
                                  Optional ByVal splitC As SplitContainer = Nothing,
                                  Optional ByVal formSecondName As String = "")
        Try
            ' The optional second name lets one form class keep separate layouts. For example,
            ' form "frmGoods" with second name "Sale" gives keys such as "frmGoods-Sale.Width". An
            ' empty second name gives just "frmGoods".
            Dim formName As String = iForm.Name & If(formSecondName.Length > 0, "-" & formSecondName, "")
            Dim formW As String = CyvaZa.getSetup("FormSize", formName & ".Width", "Design.xml", True)
            Dim formH As String = CyvaZa.getSetup("FormSize", formName & ".Height", "Design.xml", True)
            Dim formState As String = CyvaZa.getSetup("FormSize", formName & ".WindowsState", "Design.xml", True)
            ' A saved maximized state wins, and the stored width and height are skipped. Any other
            ' stored state, including "Minimized", only restores the size and leaves WindowState
            ' as it is.
            If formState = FormWindowState.Maximized.ToString() Then
                iForm.WindowState = FormWindowState.Maximized
            Else
                If formW <> "ERROR" Then iForm.Width = CInt(formW)
                If formH <> "ERROR" Then iForm.Height = CInt(formH)
            End If

            'Ширина колонок
            If Not IsNothing(DGView) Then
                For Each dgColumn As DataGridViewColumn In DGView.Columns
                    Dim colW As String = CyvaZa.getSetup("DGCollumnWidth", formName & "." & DGView.Name & "." & dgColumn.Name, "Design.xml", True)
                    Dim colV As String = CyvaZa.getSetup("DGCollumnVisible", formName & "." & DGView.Name & "." & dgColumn.Name, "Design.xml", True)
                    Dim colPos As String = CyvaZa.getSetup("DGCollumntPosition", formName & "." & DGView.Name & "." & dgColumn.Name, "Design.xml", True)

                    ' The comparison ignores case, and only "true" or "false" change visibility.
                    ' Any other text, "ERROR" included, keeps the designer's setting.
                    If colV.ToLower = "true" Then
                        dgColumn.Visible = True
                    ElseIf colV.ToLower = "false" Then
                        dgColumn.Visible = False
                    End If

                    If colW <> "ERROR" Then dgColumn.Width = CInt(colW)
                    ' Setting DisplayIndex on one column shifts the other columns, so indexes are
                    ' applied in Columns order and later assignments can move earlier ones.
                    If colPos <> "ERROR" Then dgColumn.DisplayIndex = CInt(colPos)

                    'В колонках цен ставляем имена для цен и видимость
                    For p As Integer = 1 To 5
                        If dgColumn.Name = "cGoodPrice" & p Then
                            dgColumn.HeaderText = CyvaZa.goodsProperty.PriceName(p)
                            ' The column shows only when the price is switched on and the
                            ' DGViews.dgCollumnVisible call also returns true. Either one false
                            ' hides it.
                            dgColumn.Visible = CyvaZa.goodsProperty.PriceIsOn(p) And DGViews.dgCollumnVisible(formName, DGView, dgColumn.Name)
                            dgColumn.DefaultCellStyle.Format = "N2"
                            dgColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                    Next
                    'Цена в валюте
                    If dgColumn.Name = "cGoodPriceC" Then
                        dgColumn.HeaderText = "Цена в валюте"
                        dgColumn.Visible = CyvaZa.goodsProperty.PriceCIsOn And DGViews.dgCollumnVisible(formName, DGView, dgColumn.Name)
                        dgColumn.DefaultCellStyle.Format = "N2"
                        dgColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If

                    'В колонках из доп. свойств ставляем имена и видимость
                    For p As Integer = 1 To 5
                        ' Works like the price loop, for columns cGoodExt1 through cGoodExt5 with
                        ' names from ExtCollumnName.
                        If dgColumn.Name = "cGoodExt" & p Then
                            dgColumn.HeaderText = CyvaZa.goodsProperty.ExtCollumnName(p)
                            dgColumn.Visible = CyvaZa.goodsProperty.ExtCollumnIsOn(p) And DGViews.dgCollumnVisible(formName, DGView, dgColumn.Name)
                        End If
                    Next

                Next
            End If

            If Not IsNothing(splitC) Then
                Dim A1Col As String = CyvaZa.getSetup("SplitConteinersPanel1Collapsed", formName & "." & splitC.Name, "Design.xml", True)
                ' The stored text comes from Boolean.ToString in saveFormSize ("True"/"False"),
                ' which CType converts back. A missing key leaves panel 1 shown.
                Dim bA1Col As Boolean = If(A1Col = "ERROR", False, CType(A1Col, Boolean))
                splitC.Panel1Collapsed = bA1Col
            End If

        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка при установке размера формы")

            ZidiumHelper.sendError(ex, "Ошибка установки размера формы")
        End Try
    End Sub


    ''' <summary>
    ''' Returns True when the feature is off, when nothing is saved, or when the sort is applied. It
    ''' returns False on any exception.
    ''' </summary>
    Public Shared Function sortDg(iForm As Form,
                                  DGView As DataGridView,
                                  Optional ByVal formSecondName As String = "") As Boolean
        Try
            If Not CyvaZa.design.saveSortOrder Then Return True
            Dim formName As String = iForm.Name & If(formSecondName.Length > 0, "-" & formSecondName, "")
            Dim sortedCol As String = CyvaZa.getSetup("DGSortedCollumn", formName & "." & DGView.Name, "Design.xml", True)
            If sortedCol <> "ERROR" Then
                ' The saved value is CInt of a SortOrder, 1 for Ascending or 2 for Descending.
                ' Subtracting 1 maps it onto ListSortDirection: 1 becomes 0 (Ascending) and 2
                ' becomes 1 (Descending).
                Dim nSortOrder As Integer = CyvaZa.getSetup("DGSortOrder", formName & "." & DGView.Name, "Design.xml", True)
                ' Lookup is by column name. A column that no longer exists yields Nothing, Sort
                ' then throws, and the function returns False.
                Dim dgCol As DataGridViewColumn = DGView.Columns(sortedCol)
                DGView.Sort(dgCol, nSortOrder - 1)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Shared Function saveSort(iForm As Form,
                                    DGView As DataGridView,
                                    Optional ByVal formSecondName As String = "") As Boolean
        Try
            If Not CyvaZa.design.saveSortOrder Then Return True
            Dim formName As String = iForm.Name & If(formSecondName.Length > 0, "-" & formSecondName, "")
            ' Writes only while the grid has a sorted column. An unsorted grid leaves the
            ' previously stored sort in place.
            If Not IsNothing(DGView.SortedColumn) Then
                CyvaZa.setSetup("DGSortedCollumn", formName & "." & DGView.Name, DGView.SortedColumn.Name, "Design.xml", True)
                CyvaZa.setSetup("DGSortOrder", formName & "." & DGView.Name, CInt(DGView.SortOrder).ToString, "Design.xml", True)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Shared Sub saveFormSize(iForm As Form,
                                   Optional ByVal DGView As DataGridView = Nothing,
                                   Optional ByVal splitC As SplitContainer = Nothing,
                                   Optional ByVal formSecondName As String = "")
        Try
            Dim formName As String = iForm.Name & If(formSecondName.Length > 0, "-" & formSecondName, "")

            ' Size is stored only in the Normal state, so a maximized or minimized close keeps the
            ' last restored size for setFormSize to use.
            If iForm.WindowState = FormWindowState.Normal Then
                CyvaZa.setSetup("FormSize", formName & ".Width", iForm.Width.ToString, "Design.xml", True)
                CyvaZa.setSetup("FormSize", formName & ".Height", iForm.Height.ToString, "Design.xml", True)

            End If
            ' The state is saved as the enum name, for example "Maximized", which setFormSize
            ' compares against FormWindowState.Maximized.ToString().
            CyvaZa.setSetup("FormSize", formName & ".WindowsState", iForm.WindowState.ToString, "Design.xml", True)

            'Ширина колонок
            If Not IsNothing(DGView) Then
                ' Saves width and display position for every column. Visibility is not written
                ' here, although setFormSize reads a visibility key.
                For Each column As DataGridViewColumn In DGView.Columns
                    CyvaZa.setSetup("DGCollumnWidth", formName & "." & DGView.Name & "." & column.Name, column.Width.ToString, "Design.xml", True)
                    CyvaZa.setSetup("DGCollumntPosition", formName & "." & DGView.Name & "." & column.Name, column.DisplayIndex.ToString, "Design.xml", True)
                Next
            End If

            If Not IsNothing(splitC) Then
                CyvaZa.setSetup("SplitConteinersPanel1Collapsed", formName & "." & splitC.Name, splitC.Panel1Collapsed.ToString, "Design.xml", True)
            End If
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка сохранения размера формы")
        End Try
    End Sub

    ''' <summary>
    ''' Задает внешний вид кнопок
    ''' </summary>
    ''' <param name="cmd_ok">Подтвердить - зеленая</param>
    ''' <param name="cmd_cancel">Отменить - красная</param>
    ''' <param name="lightBtns">Светлые кнопки</param>
    ''' <param name="darkButtons">Темные кнопки</param>
    Public Shared Sub setButtonStyle(cmd_ok As Button,
                                     Optional cmd_cancel As Button = Nothing,
                                     Optional ByVal lightBtns As Button() = Nothing,
                                     Optional ByVal darkButtons As Button() = Nothing)

        Try
            ' FlatStyle is not set for the confirm and cancel buttons. Their FlatAppearance values
            ' therefore show only when the button is already Flat, while ForeColor and BackColor
            ' apply either way.
            If Not IsNothing(cmd_ok) Then
                cmd_ok.ForeColor = Color.FromArgb(232, 245, 233)
                cmd_ok.BackColor = Color.FromArgb(46, 125, 50)
                cmd_ok.Cursor = Cursors.Hand
                With cmd_ok.FlatAppearance
                    .BorderSize = 1
                    .BorderColor = Color.FromArgb(100, 100, 100)
                    .MouseOverBackColor = Color.FromArgb(76, 175, 80)
                End With
                setShadow(cmd_ok)
            End If
            If Not IsNothing(cmd_cancel) Then
                cmd_cancel.ForeColor = Color.FromArgb(255, 235, 238)
                cmd_cancel.BackColor = Color.FromArgb(198, 40, 40)
                cmd_cancel.Cursor = Cursors.Hand
                With cmd_cancel.FlatAppearance
                    .BorderSize = 1
                    .BorderColor = Color.FromArgb(100, 100, 100)
                    .MouseOverBackColor = Color.FromArgb(229, 57, 53)
                End With
                setShadow(cmd_cancel)
            End If

            If Not IsNothing(lightBtns) Then
                ' An element that is Nothing throws inside the loop. The Catch then logs it, and
                ' the remaining buttons stay unstyled.
                For Each lBtn As Button In lightBtns
                    lBtn.ForeColor = Color.FromArgb(0, 0, 0)
                    ' An alpha of 20 out of 255 gives a faint white tint over the parent's
                    ' background. On hover it changes to a faint black tint.
                    lBtn.BackColor = Color.FromArgb(20, 255, 255, 255)
                    lBtn.Cursor = Cursors.Hand
                    lBtn.FlatStyle = FlatStyle.Flat
                    With lBtn.FlatAppearance
                        .BorderSize = 1
                        .BorderColor = Color.FromArgb(100, 100, 100)
                        .MouseOverBackColor = Color.FromArgb(20, 0, 0, 0)
                    End With
                    setShadow(lBtn)
                Next
            End If

            If Not IsNothing(darkButtons) Then
                For Each dButton As Button In darkButtons
                    dButton.ForeColor = Color.FromArgb(0, 0, 0)
                    ' Dark buttons use the same faint black tint at rest and double its alpha to
                    ' 40 on hover, so they darken when the pointer is over them.
                    dButton.BackColor = Color.FromArgb(20, 0, 0, 0)
                    dButton.Cursor = Cursors.Hand
                    dButton.FlatStyle = FlatStyle.Flat
                    With dButton.FlatAppearance
                        .BorderSize = 1
                        .BorderColor = Color.FromArgb(100, 100, 100)
                        .MouseOverBackColor = Color.FromArgb(40, 0, 0, 0)
                    End With
                    setShadow(dButton)
                Next
            End If

        Catch ex As Exception
            Dim errText As String = "Ошибка установки внешнего вида кнопок"
            PublicSub.Nlogger.Error(ex, errText)
            ZidiumHelper.sendError(ex, errText)
        End Try
    End Sub
    Private Shared Sub setShadow(ByVal btn As Button)

    End Sub

End Class
End Namespace
