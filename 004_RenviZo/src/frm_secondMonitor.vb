' Shows a copy of the sales basket in a borderless window on a chosen screen. Load places the form
' on the configured monitor. If that monitor index is past the end of Screen.AllScreens, Load
' closes the form and stores -1, which makes updateInfo refuse to run. Each updateInfo call copies
' the visible basket rows, deposit text and total from whichever sales form is showing. It
' switches to a picture slide show when the basket is empty and a slide folder is set, and the
' timer advances that slide show only while the picture box is visible.
Imports System.IO
Namespace RenviZo
Public Class frm_secondMonitor

    Private Sub frm_secondMonitor_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            locate.translateForm(Me, New Object() {lbl_total_summ})
            formsDesign.setFormSize(Me, dg_basket, Nothing, "")
            Me.WindowState = FormWindowState.Normal

            Dim scr As Screen

            Dim mNo As Integer = CyvaZa.devices.secondMonitor.monitorNumber

            ' Screen indices are zero-based, so with two screens monitorNumber 1 passes and 2 is
            ' rejected.
            If mNo + 1 > Screen.AllScreens.Length Then
                CyvaZa.devices.secondMonitor.monitorNumber = -1
                Me.Close()
                Exit Sub
            Else
                scr = Screen.AllScreens(mNo) 'скрин для выбранного монитора
            End If

            ' Manual start position lets Location take effect, so the window opens at the chosen
            ' screen's top-left corner, and maximizing then fills that screen.
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = scr.Bounds.Location
            Me.WindowState = FormWindowState.Maximized
            Me.FormBorderStyle = FormBorderStyle.None
            Me.BackColor = CyvaZa.design.backColor

            ' slideShowTimeOut is in seconds: a value of 5 gives a 5000 ms interval.
            Timer1.Interval = CyvaZa.devices.secondMonitor.slideShowTimeOut * 1000
            Timer1.Start()

            ' Runs the first tick at once so a visible slide show does not wait a full interval
            ' for its first picture.
            Timer1_Tick(Nothing, Nothing)

        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки формы для второго монитора", ex, True)

        End Try


    End Sub
    Private Sub frm_secondMonitor_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        formsDesign.saveFormSize(Me, dg_basket, Nothing, "")
    End Sub

    ''' <summary>
    ''' Position in the combined jpg-then-png file list of the slide folder; -1 means no picture has
    ''' been chosen yet.
    ''' </summary>
    Dim curPicIndex As Integer = -1

    Public Function updateInfo() As Boolean

        ' -1 is written by Load when the configured screen does not exist, which turns this mirror
        ' off.
        If CyvaZa.devices.secondMonitor.monitorNumber = -1 Then Return False

        Try

            Me.Show()

            dg_basket.Rows.Clear()

            Dim salesRegim As Boolean

            salesRegim = False
            ' Visibility of Sens_main picks the source basket; if reading it throws, salesRegim
            ' stays False and Main's basket is used.
            Try
                salesRegim = Sens_main.Visible
            Catch ex As Exception
                Debug.WriteLine("err: " + ex.ToString)
                'ignore
            End Try

            Dim rowsCount As Integer = If(salesRegim, Sens_main.dg_basket.Rows.Count, Main.dg_basket.Rows.Count)
            Dim bDisountNonZero As Boolean = False
            ' Walks the source rows from last to first, so this grid lists them in reverse order;
            ' hidden rows are skipped.
            For i As Integer = rowsCount - 1 To 0 Step -1

                If salesRegim Then
                    Dim r As DataGridViewRow = Sens_main.dg_basket.Rows(i)
                    If r.Visible = True Then
                        Dim name = CStr(r.Cells(Sens_main.cGoodName.Index).Value)
                        Dim count = CDec(r.Cells(Sens_main.cGoodCount.Index).Value)
                        Dim disc = CDec(r.Cells(Sens_main.cGoodDiscount.Index).Value)
                        Dim pr = CDec(r.Cells(Sens_main.cGoodPrice.Index).Value)
                        Dim sm = CDec(r.Cells(Sens_main.cGoodSumm.Index).Value)
                        dg_basket.Rows.Add(name, pr, count, disc, sm)

                        If disc > 0 Then
                            bDisountNonZero = True
                        End If
                    End If
                Else
                    Dim r As DataGridViewRow = Main.dg_basket.Rows(i)
                    If r.Visible = True Then
                        Dim name = CStr(r.Cells(Main.cGoodName.Index).Value)
                        Dim count = CDec(r.Cells(Main.cGoodCount.Index).Value)
                        Dim disc = CDec(r.Cells(Main.cGoodDiscount.Index).Value)
                        Dim pr = CDec(r.Cells(Main.cGoodPrice.Index).Value)
                        Dim sm = CDec(r.Cells(Main.cGoodSumm.Index).Value)
                        dg_basket.Rows.Add(name, pr, count, disc, sm)

                        If disc > 0 Then
                            bDisountNonZero = True
                        End If
                    End If

                End If
            Next
            ' The discount column is shown only if at least one copied row has a positive
            ' discount.
            cGoodDiscount.Visible = bDisountNonZero
            panel_bonuses.Visible = CyvaZa.discount.depositSystemOn
            If salesRegim = True Then
                lbl_bonuses.Text = Sens_main.lbl_deposit.Text
            Else
                lbl_bonuses.Text = Main.lbl_deposit.Text
            End If

            dg_basket.ClearSelection()
            lbl_total_summ.Text = If(salesRegim, Sens_main.lbl_summ.Text, Main.lbl_total_summ.Text)

            ' An empty basket with a non-empty folder setting hands the screen to the picture box;
            ' the timer hides it again if the folder holds no jpg or png files or cannot be read.
            If dg_basket.Rows.Count = 0 And CyvaZa.devices.secondMonitor.slideShowFolder.Length > 0 Then
                PictureBox1.Visible = True
                PictureBox1.Height = Me.Height
                panel_info.Visible = False
            Else
                PictureBox1.Visible = False
                panel_info.Visible = True

            End If


            Return True

        Catch ex As Exception
            frm_errorMsg.error("Ошибка вывода информации на второй монитор", ex, False)
            Return False
        End Try

    End Function

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        Try
            If PictureBox1.Visible = False Then Exit Sub

            ' The list is rebuilt on every tick, so images added or removed show up from the next
            ' slide.
            Dim filesList1 As IEnumerable(Of String) = Directory.EnumerateFiles(CyvaZa.devices.secondMonitor.slideShowFolder, "*.jpg", SearchOption.TopDirectoryOnly)
            filesList1 = filesList1.Concat(Directory.EnumerateFiles(CyvaZa.devices.secondMonitor.slideShowFolder, "*.png", SearchOption.TopDirectoryOnly))

            If filesList1.Count > 0 Then
                If curPicIndex = -1 Then curPicIndex = 0

                ' Wraps to the first file after the last one, and also when files were removed so
                ' the stored index now lies past the end of the list.
                If curPicIndex >= (filesList1.Count - 1) Then
                    curPicIndex = 0
                Else
                    curPicIndex += 1
                End If
                PictureBox1.ImageLocation = filesList1(curPicIndex)
            Else ' - нет файлов
                panel_info.Visible = True
                PictureBox1.Visible = False
            End If

        Catch ex As Exception
            ' Any failure while listing the folder or setting the image falls back to the info
            ' panel.
            panel_info.Visible = True
            PictureBox1.Visible = False

        End Try


    End Sub
End Class
End Namespace
