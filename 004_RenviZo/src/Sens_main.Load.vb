' Sets up the cafe sales form when it loads and fills its menu list with one tile per top-level
' goods group. The load handler exits early in home/office mode; otherwise it applies design
' settings, shows or hides controls, clears the client state and sizes the basket splitter. It
' then calls MenuCreate and NewOrder and starts the clock timer. MenuCreate draws each group tile
' with createButton, so btnW must be set before it runs, and the tile images share indexes with
' the list items.
Imports ExtensionMethods
Imports RenviZo.tellavel.db
Imports RenviZo.tellavel.db.goodsAndCategories.groups
Namespace RenviZo
Partial Class Sens_main
    Inherits System.Windows.Forms.Form

    Private Sub Sense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Main.readOnlyMode = True Then MsgBox("Режим КАФЕ недоступен в режиме Read Only") : Close()
            ' Closing alone does not stop the rest of the handler, so Return is needed to skip all
            ' further setup in home/office mode.
            If CyvaZa.main.workMode = CyvaZa.workModes.home Then MessageBox.Show("Выполнение данного действия недопустимо в режиме Дом\Офис", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Me.Close() : Return
            btnW = cafe.menuButtonWidth
            lbl_discountSumm.Visible = Not design.hideSaleSummOnMain
            lbl_clientSumm.Visible = Not design.hideSaleSummOnMain
            formsDesign.setButtonStyle(Nothing, cmd_cancel, {cmd_OK, cmd_back, cmd_client, cmd_count, cmd_del, cmd_down, cmd_more, cmd_AllDiscount, cmd_print, cmd_discount, cmd_up, cmd_comment}, Nothing)
            formsDesign.setFormSize(Me, dg_basket, Nothing, "")
            BackColor = design.backColor
            StatusStrip1.BackColor = design.backColor
            locate.translateForm(Me, lbl_summ, lbl_order, lbl_minus, lbl_time, lbl_peoples, lbl_table)
            dg_basket.Font = New Font("Microsoft Sans Serif", design.fontSize)
            Dim kkmVisible = devices.receiptPrinter.isKKm
            g_tablesAndPersons.Visible = Not cafe.disableTableAndPerson
            mi_sep1.Visible = kkmVisible
            mi_GetXReport.Visible = kkmVisible
            mi_getZreport.Visible = kkmVisible
            mi_getGoodsReport.Visible = devices.receiptPrinter.type = devices.receiptPrinter.types.mgtKKM Or devices.receiptPrinter.type = devices.receiptPrinter.types.helpMicro
            showPhotos = cafe.showPhotosOnMenu
            showStock = cafe.showStockInCafe
            salesWithZero = CyvaZa.main.allowSalesWithZero
            cmd_print.Visible = Not cafe.disablePrintOnMainForm
            panel_client.Visible = cafe.clientPanel
            ' Client fields are reset to no client (-1), zero discount and a new order before
            ' loadClientInfo reads them.
            _clientId = -1
            _clientDiscount = 0
            _isNewOrder = True
            loadClientInfo()
            Dim basketWidth = CyvaZa.getSetup("cafe", "basketWidth", "Design.xml", True)
            ' basketWidth is the width kept for the right-hand panel, with 490 used when the
            ' setting reads "ERROR". For example, a 1280-wide container gives a splitter distance
            ' of 790.
            Dim bw = SplitContainer1.Width - If(basketWidth = "ERROR", 490, CInt(basketWidth))
            ' A basket wider than the container gives a negative distance, so the splitter falls
            ' back to half the form width.
            SplitContainer1.SplitterDistance = If(bw < 0, Width / 2, bw)
            Debug.WriteLine("Ширина корзины: " & basketWidth & " \ дистанция" & SplitContainer1.SplitterDistance)
            Dim handMode = cafe.isTouchScreen
            cmd_up.Visible = handMode
            cmd_down.Visible = handMode
            ' Errors from building the menu or starting the order are reported here, so loading
            ' can still go on to set the comment controls and focus the search box.
            Try
                MenuCreate()
                NewOrder()
                lbl_time.Text = Now.ToString("HH:mm:ss")
                Timer1.Interval = 100
                Timer1.Start()
            Catch ex As Exception
                frm_errorMsg.error("Ошибка при загрузке формы", ex, True)
            End Try
            c_comment.Visible = cafe.commentsEnable
            cmd_comment.Visible = cafe.commentsEnable
            txt_search.Select()
        Catch ex As Exception
            frm_errorMsg.error("Ошибка загрузки главной формы режима кафе", ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one menu tile of size btnW by btnH: a white card with a grey border and a coloured top
    ''' strip, an optional photo, the name, and optional price and stock texts.
    ''' </summary>
    Private Function createButton(ByVal original As Image, ByVal nameText As String, Optional ByVal priceText As String = "", Optional ByVal stockText As String = "") As Image
        Try
            Dim b As Color = Drawing.Color.FromArgb(76, 175, 80)
            ' An empty price marks a category tile, which gets a blue strip instead of the green
            ' used for goods.
            If priceText.Length = 0 Then b = Drawing.Color.FromArgb(3, 169, 244)
            menu_list.TileSize = New Size(btnW, btnH) 'Размер плитки каталога


            Dim n_size = New Size(btnW, btnH)
            Dim imgRec = New Rectangle(10, 20, 65, 65)
            Dim n As Image = New Bitmap(n_size.Width, n_size.Height)
            Dim nativeGraphic As Graphics = Graphics.FromImage(n)
            nativeGraphic.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            nativeGraphic.FillRectangle(Brushes.White, New RectangleF(4, 1, n_size.Width - 5, n_size.Height - 7))
            nativeGraphic.FillRectangle(New SolidBrush(b), New RectangleF(4, 1, n_size.Width - 5, 10))
            nativeGraphic.DrawRectangle(New Pen(Drawing.Color.DarkGray, 2), 4, 1, n_size.Width - 5, n_size.Height - 7)
            ' The photo is drawn only when photos are enabled and an image was passed. Without it,
            ' the name moves to the left edge and widens, for example from 125 to 191 pixels when
            ' btnW is 200.
            Dim draw As Boolean = showPhotos And Not IsNothing(original)
            If draw = True Then nativeGraphic.DrawImage(original, imgRec)
            Dim nameFont As Font = New Drawing.Font("Microsoft Sans Serif", "12", FontStyle.Regular, GraphicsUnit.Point)
            Dim priceFont As Font = New Drawing.Font("Microsoft Sans Serif", "12", FontStyle.Bold, GraphicsUnit.Point)
            Dim stockFont As Font = New Drawing.Font("Microsoft Sans Serif", "10", FontStyle.Regular, GraphicsUnit.Point)
            Dim nameX = 80
            Dim nameWidth = btnW - 75
            If draw = False Then
                nameX = 5
                nameWidth = btnW - 9
            End If
            Dim brush As Brush = New SolidBrush(Drawing.Color.FromArgb(50, 50, 50))
            Dim rectF = New RectangleF(nameX, 15, nameWidth, 60)
            nativeGraphic.DrawString(nameText, nameFont, brush, rectF)
            If priceText.Length > 0 Then
                Dim rec = New Rectangle(nameX, btnH - 27, nameWidth, 20)
                Dim brushb As Brush = New SolidBrush(Drawing.Color.FromArgb(30, 30, 30))
                nativeGraphic.DrawString(priceText, priceFont, brushb, rec)
            End If
            ' Stock text is right-aligned in a 40-pixel box near the bottom-right corner and is
            ' shown only when showStock is on.
            If stockText.Length > 0 And showStock Then
                Dim rec = New Rectangle(btnW - 45, 75, 40, 20)
                Dim sFormat As StringFormat
                sFormat = New StringFormat
                sFormat.Alignment = StringAlignment.Far
                Dim brushc As Brush = New SolidBrush(Drawing.Color.FromArgb(120, 120, 120))
                nativeGraphic.DrawString(stockText, stockFont, brushc, rec, sFormat)
            End If


            Return n
        Catch ex As Exception
            PublicSub.Nlogger.Error(ex, "Ошибка создания изображения для кнопки меню")
            ZidiumHelper.sendError(ex, "Ошибка создания изображения для кнопки меню")
            ' On failure a 1x1 bitmap is returned, so the caller still adds an image and
            ' item/image indexes stay aligned.
            Return New Bitmap(1, 1)
        End Try
    End Function


    Sub MenuCreate()
        Dim sw As New Stopwatch
        sw.Start()
        ' Without a server reply the menu is left untouched and the method returns.
        If TellavelClient.sendPingToServer(False, 3) = False Then MessageBox.Show("Действие невозможно выполнить. т.к. нет связи с сервером.", "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Warning) : Return
        menu_list.Items.Clear()
        Dim tnImages = New ImageList() With {
        .ColorDepth = ColorDepth.Depth32Bit,
        .ImageSize = New Size(btnW, btnH)
    }
        Try

            ' Keeps only non-deleted root groups (parentId -1), excludes three goods types, and
            ' sorts the rest by name.
            Dim groups = getGroupsList.Where(Function(x) x.isDeleted = False And x.parentId = -1 And x.goodsType <> goodsAndCategories.goodsTypes.parts And x.goodsType <> goodsAndCategories.goodsTypes.certificates And x.goodsType <> goodsAndCategories.goodsTypes.pivoRazliv).ToList.OrderBy(Function(x) x.name)
            Dim Items = New ListViewItem(groups.Count - 1) {}
            Dim r As Integer = 0
            For Each G In groups
                Items(r) = New ListViewItem(G.name)
                With Items(r)
                    ' The group id and the "cat" marker are stored as subitems so a clicked tile
                    ' can be recognised as a category.
                    .SubItems.Add(G.id.ToString)
                    .SubItems.Add("cat")
                    tnImages.Images.Add(createButton(My.Resources.ic_folder_open_black_48dp, G.name, "", ""))
                    ' r is both the array slot and the image index, which is valid because each
                    ' item adds exactly one image in the same order.
                    .ImageIndex = r
                    r += 1
                End With
            Next
            menu_list.LargeImageList = tnImages
            menu_list.Items.AddRange(Items)
            PublicSub.Nlogger.Debug("Load cafe menu at: " & sw.ElapsedMilliseconds / 1000)
            ' Exit Sub returns right after the debug log of the load time in seconds.
            Exit Sub
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при загрузке меню", ex, True)
        End Try
    End Sub
End Class
End Namespace
