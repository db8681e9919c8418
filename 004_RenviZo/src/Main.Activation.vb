' Runs the main sales window: it loads a sale from a stored order into the basket grid, starts an
' automatic goods search when a full 13-digit barcode is typed, re-applies display and device
' settings each time the form is activated, controls how the program closes, and maps keyboard
' shortcuts to basket and service actions. Some state is shared between handlers. The barcode
' box's TextChanged handler sets _downTime, and Main_KeyDown ignores keys that arrive too soon
' after it. clientOrder is set while an order is being turned into a sale, and SelectExitMode
' refuses to close while it is set. basketsArray holds parked baskets that SelectExitMode checks
' for leftover goods.
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports FastReport
Imports System.Threading

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SQLite
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet
Imports System.Net
Imports Commerce.Common
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Linq
Imports RenviZo.zf.transfers.attachment
Imports System.IO
Imports RenviZo.entity.ns_system
Imports PresentationLayer.Display

Namespace RenviZo
Partial Public Class Main
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' When True, Main_Activated disables the sales controls, hides stock-editing menu items, shows
	''' a read-only title and turns the background gray.
	''' </summary>
	Public Shared readOnlyMode As Boolean = False
	Public Shared readOnlyMsgTime As Date = Now.AddMinutes(-2)
	Public Shared systemInfo As New softHardWareInformation()
	Public Shared sqlTransactionIsActive As Boolean = False
	Public Shared runTime As Date = Now
	Public Shared LastLicenseCheckTime As Date = Now
	Public Shared fiscalPrintCount As Integer = 0
	Public Shared lockObj As Object = New Object()
	Public Shared zidiumApiCalls As Integer = 0
	Public Shared notifications As New Queue(Of Funcs.notification)
	Public Shared KazanRepay As KazanPay = KazanPay.none
	Private Shared addZipLockObj As Object = New Object()

	Public WithEvents Timer3 As New System.Windows.Forms.Timer
	Friend Shared tt As New ToolTip
	Dim mercuryDevId As Integer = -1
	Dim _clientId As Integer = -1
	Dim _clientDiscount As Decimal = 0
	''' <summary>
	''' Five baskets (first index 0 to 4), each with three slots. SelectExitMode reads slot 0 of
	''' each basket as an array of DataGridViewRow to find goods still waiting in a parked basket.
	''' </summary>
	Dim basketsArray As Object(,) = New Object(4, 2) {}
	''' <summary>
	''' Set to True only while saleFromOrder fills the basket, and set back to False on both the
	''' success path and the error path.
	''' </summary>
	Dim notRequestCount As Boolean = False
	''' <summary>
	''' Taken from orders.is_save_price. When True, every order line keeps the price stored in the
	''' order instead of the catalog price.
	''' </summary>
	Dim savePriceFromOrder As Boolean = False
	Dim certificatesInBasket As New List(Of Integer)
	Dim htmlListener As New HttpListener
	Dim lastNotificationTime As Date = Now
	''' <summary>
	''' Path of restart.bat inside the application data folder.
	''' </summary>
	Dim bat_updating As String = Funcs.Paths.AppDataPath & "\restart.bat"

	Public Sub New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' Загрузка продажи из заказа
	''' </summary>
	Public Function saleFromOrder(orderId As Integer) As Boolean
		' Builds the basket from one order. It links the client, adds each non-deleted order line
		' with its count, discount and possibly its stored price, puts the prepaid amount into the
		' cash box, and then recalculates. It returns True on success. On any exception it returns
		' False after clearing clientOrder.
		Try
			notRequestCount = True
			Debug.WriteLine("orderId;" & orderId)
			' clientOrder is set before the queries run. If any later step fails, the Catch block
			' resets it to Nothing so that closing the program is not blocked by a half-loaded
			' order.
			clientOrder = New ClientOrders() With {.id = orderId}
			Dim dtOrder As DataTable = SQL.SQLSelect("SELECT client_id, is_save_price FROM orders WHERE id=" & orderId).Tables(0)
			' Rows(0) throws if the order id does not exist. The Catch block turns that into an
			' error message and a False result.
			_clientId = CInt(dtOrder.Rows(0)("client_id"))
			getClient(_clientId)
			' Only the stored value 1 enables saving prices. Any other number leaves catalog
			' prices in place.
			savePriceFromOrder = CInt(dtOrder.Rows(0)("is_save_price")) = 1
			' The join through goods and goodsCategories supplies each line's goods type and
			' free-price flag. Lines marked is_deleted=1 are skipped.
			Dim dtItems As DataTable = SQL.SQLSelect("SELECT oi.good_id, oi.good_count, oi.good_price, oi.good_discount, gc.goods_type, gc.is_freePrice" & vbCrLf &
				"                        FROM order_items as oi, goods as g, goodsCategories as gc WHERE oi.good_id=g.id and g.group_id=gc.id and oi.is_deleted=0 and oi.order_id=" & orderId).Tables(0)
			Dim prePayed As Decimal
			For Each item As DataRow In dtItems.Rows
				Dim goodId As Integer = CInt(item("good_id"))
				Dim goodCount As Decimal = CDec(item("good_count"))
				Dim priceValue As Object = item("good_price")
				Dim goodDiscount As Decimal = CDec(item("good_discount"))
				Dim goodsType As Integer = CInt(item("goods_type"))
				Dim isFreePrice As Integer = CInt(item("is_freePrice"))
				' A NULL stored price becomes 0, so a line with no price copied from the order
				' shows a zero price.
				Dim goodPrice As Decimal = If(IsDBNull(priceValue), 0D, CDec(priceValue))
				' The row is added with only the goods id and the count. The price and discount
				' cells are then overwritten on the last grid row, which is the one just added.
				Funcs.addFilledRow(dg_basket, goodId, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, goodCount)
				' A stored price is kept when any one of three things holds: the order saves
				' prices, the item is a service, or its category allows a free price. For example,
				' a service line at 150 in an order with is_save_price=0 still gets 150. A plain
				' goods line in that order keeps whatever price addFilledRow gave it.
				If savePriceFromOrder Or goodsType = tellavel.db.goodsAndCategories.goodsTypes.service Or isFreePrice = 1 Then
					dg_basket.Rows(dg_basket.RowCount - 1).Cells(cGoodPrice.Index).Value = goodPrice
					' The cell Tag is set to the string "true" only when the price comes from the
					' order. Rows priced from the catalog leave Tag unchanged.
					dg_basket.Rows(dg_basket.RowCount - 1).Cells(cGoodPrice.Index).Tag = "true"
				End If
				' The discount is always copied from the order line, whichever price rule applied.
				dg_basket.Rows(dg_basket.RowCount - 1).Cells(cGoodDiscount.Index).Value = goodDiscount
			Next
			For Each r As Object In dg_basket.Rows
				Debug.WriteLine("ЦЕна: " & r.Cells(cGoodPrice.Index).Value)
			Next
			' SQLite's TOTAL returns 0.0 when no payment rows match, so CDec never receives
			' DBNull. Payments of 300 and 200 give 500, which is shown as "500.00".
			prePayed = CDec(SQL.SQLSelect("SELECT TOTAL(summ) FROM order_payments WHERE is_deleted=0 and order_id=" & orderId).Tables(0).Rows(0)(0))
			clientOrder.prePayedSumm = prePayed
			txt_nal_summ.Text = prePayed.ToString("N2")
			' The cash box is locked so that the prepaid amount stays as loaded.
			txt_nal_summ.ReadOnly = True
			' Recalculation runs after every row and the prepayment are in place, so the totals
			' reflect the whole order.
			basket.reCalc()
			notRequestCount = False
			Return True
		Catch ex As Exception
			notRequestCount = False
			clientOrder = Nothing
			frm_errorMsg.error("Ошибка при загрузке продажи из заказа", ex, True)
			Return False
		End Try
	End Function

	''' <summary>
	''' A 13-character entry triggers the search at once only when fast EAN-13 search is enabled and
	''' the barcode checker accepts the text. And evaluates both operands, so the checker runs even
	''' when the setting is off.
	''' </summary>
	Private Sub txt_shtrih_TextChanged(sender As Object, e As EventArgs) Handles txt_shtrih.TextChanged
		If txt_shtrih.TextLength = 13 Then
			If CyvaZa.ext.fastSearchEan13 And barcodes.isCorrectBarcode(txt_shtrih.Text) Then
				' A 50 ms pause followed by DoEvents lets pending messages be processed before the
				' search runs.
				Thread.Sleep(50)
				Application.DoEvents()
				search_goods(False)
				' Leaving here skips the _downTime update below, so an auto-searched barcode does
				' not start the key-ignore window.
				Exit Sub
			End If
		End If
		' Any text longer than two characters restarts the window during which Main_KeyDown
		' ignores keys. For example, with searchDelay at 100, a key pressed 40 ms later is
		' dropped.
		If txt_shtrih.TextLength > 2 Then _downTime = Now()
	End Sub

	Private Sub showComment()
		Try
			' The comment menu item and the comment column are shown when at least one non-deleted
			' category has needComment=1, and hidden otherwise.
			Dim dt As DataTable = SQL.SQLSelect("SELECT COUNT(id) FROM goodsCategories WHERE is_deleted=0 and needComment=1").Tables(0)
			Dim needShow As Boolean = CInt(dt.Rows(0)(0)) > 0
			miGoodComment.Visible = needShow
			cComment.Visible = needShow		'Коммментарий в таблице товаров
		Catch ex As Exception
			frm_errorMsg.error("Ошибка отображения столбца для комментария", ex, False)
		End Try
	End Sub

	''' <summary>
	''' Актикация формы
	''' </summary>
	Private Sub Main_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
		' Every activation re-reads the settings, so changes made in other windows apply as soon
		' as focus returns here.
		Try
			dg_basket.Font = New Font("Microsoft Sans Serif", CyvaZa.design.fontSize)
			If CyvaZa.design.useDifferentIcoForFav Then
				' A blank 1×1 bitmap removes the star image from the favourites button.
				cmd_fav.BackgroundImage = New Bitmap(1, 1)
			Else
				cmd_fav.BackgroundImage = My.Resources.ic_star_outline_black_48dp

			End If

			If CyvaZa.design.fullScreen Then
				Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
				Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
				cmd_close.Visible = True
			Else
				' When leaving full-screen mode the border is restored only if it was None. Other
				' border styles set elsewhere are kept.
				If Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None Then Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
				Me.StartPosition = FormStartPosition.CenterScreen
				cmd_close.Visible = False
			End If

			lbl_discountSumm.Visible = Not CyvaZa.design.hideSaleSummOnMain
			lbl_clientSumm.Visible = Not CyvaZa.design.hideSaleSummOnMain


			Me.BackColor = CyvaZa.design.backColor

			chk_discount.BackColor = CyvaZa.design.backColor
			cmd_backToCafe.Visible = CyvaZa.main.workMode = CyvaZa.workModes.cafe


			Dim egais As Boolean = CyvaZa.main.egais.isOn
			miЕГАИС.Visible = egais

			''Если ГБС не стоит в режиме клиента
			If TellavelClient.sendPingToServer(False, 3) Then
				miSalerOrder.Visible = cyvaza2.salerOrder.enable
			End If
			' In client network mode every item under the goods-actions menu is hidden. The two
			' inventory items are then made visible again regardless.
			Dim visible As Boolean = Not (CyvaZa.netWork.state = CyvaZa.netWorkState.client)
			For Each mi In ДействияСТоваромToolStripMenuItem.DropDownItems
				mi.Visible = visible
			Next
			ИнвентаризацияToolStripMenuItem1.Visible = True					'инвентаризация теперь показывается вне зависимости от того, TELLAVEL сервер это или клиент.
			ЖурналИнвентаризацийToolStripMenuItem.Visible = True

			Dim KKmAvail As Boolean = CyvaZa.devices.receiptPrinter.isKKm			'Доступны ли опции для работы с ККМ в журнале

			menuItemGetXreport.Visible = KKmAvail
			menuItemGetZreport.Visible = KKmAvail
			kkmSeparate.Visible = KKmAvail

			miGoodsReport.Visible = CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM Or CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.helpMicro


			' The print checkbox is forced on and locked in one case only: the receipt printer is
			' a cash register, printing is always on, and sales without a cheque are not allowed.
			' Every other combination leaves it enabled with its current check state.
			If KKmAvail Then
				If CyvaZa.devices.receiptPrinter.printAllways Then
					If CyvaZa.devices.receiptPrinter.kkmAllowSalesWithoutCheque Then		'Если печатать кассовый чек то можно выключать эту опцию. Иначе вкл. ее
						chk_print.Enabled = True
					Else
						chk_print.Checked = True
						chk_print.Enabled = False
					End If
				Else
					chk_print.Enabled = True
				End If
			Else
				chk_print.Enabled = True
			End If
			curBarcodeField = txt_shtrih

			' A non-empty partnerId hides the website and social links, their separator and the
			' support labels.
			Dim tellavelOnlineVkl As Boolean = CyvaZa.main.partnerId.Length > 0
			ПосетитьНашСайтToolStripMenuItem.Visible = Not tellavelOnlineVkl

			МыВконтактеToolStripMenuItem.Visible = Not tellavelOnlineVkl
			ToolStripSeparator13.Visible = Not tellavelOnlineVkl

			lbl_5nonSupport.Visible = Not tellavelOnlineVkl
			lbl_5nonSupportMoreLink.Visible = Not tellavelOnlineVkl

			panel_deposit.Visible = CyvaZa.discount.depositSystemOn

			' The non-fiscal checkbox is hidden first. It is shown only for the two printer types
			' that also allow non-fiscal documents.
			chk_nonFiscalDocument.Visible = False
			If CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.mgtKKM Or CyvaZa.devices.receiptPrinter.type = CyvaZa.devices.receiptPrinter.types.helpMicro Then
				If CyvaZa.devices.receiptPrinter.allowPrintNonFiscalDocumnt Then
					chk_nonFiscalDocument.Visible = True
				End If
			End If

			hideZerosInCount = CyvaZa.design.hideZerosInCount	'Страая настройка, но обнуляем ее, вдруг была изменена

			randomBarcodePrefix = CyvaZa.devices.barcodeScaner.randomGeneratorPrefix 'Аналогично

			' Only non-client instances check the catalog. An empty category list produces one
			' notification. Only when categories exist is the goods count checked, for the second
			' notification.
			If CyvaZa.netWork.state <> CyvaZa.netWorkState.client Then
				Dim dt As DataTable = SQL.SQLSelect("SELECT COUNT(id) FROM goodsCategories WHERE is_deleted=0").Tables(0)	'Показать, что нет ни одной категории!
				If CInt(dt.Rows(0)(0)) = 0 Then
					Funcs.showNotification("Добавьте категории", "У Вас нет категорий товаров." & vbNewLine & "Нажмите Товары-Категории товаров, чтобы добавить первую категорию товаров.", 10, True)
				Else
					Dim dt2 As DataTable = SQL.SQLSelect("SELECT COUNT(id) FROM goods WHERE is_deleted=0").Tables(0)	'Показать, что нет ни одной товарной позиции
					If CInt(dt2.Rows(0)(0)) = 0 Then
						Funcs.showNotification("Добавьте Товары", "У Вас нет товаров в каталоге." & vbNewLine & "Нажмите Товары-Каталог товаров, чтобы добавить Ваш первый товар.", 10, True)
					End If
				End If
			End If


			miSync1C.Visible = CyvaZa.remoteControl.syncWith1C

			'Показать или скрыть пункт меню - дополнительные отчеты
			Dim customReportsPath = Funcs.Paths.AppDataPath & "/TemplatesFR/customReports"
			Dim dirInfo = New DirectoryInfo(customReportsPath)
			' AndAlso skips GetFiles when the folder is missing, so the item appears only if at
			' least one .frx template exists.
			miCustomReports.Visible = dirInfo.Exists AndAlso dirInfo.GetFiles("*.frx").Any()

			' Read-only handling runs last, so it overrides visibility set earlier in this method,
			' for example the inventory item forced visible above.
			If readOnlyMode Then
				Me.Text = "TELLAVEL.Market       ======READ ONLY MODE======"
				miЕГАИС.Visible = False
				miДействия.Visible = False
				panelTotal.Enabled = False
				GroupBox2.Enabled = False	'контолы продаж
				GroupBox7.Enabled = False
				tool_favorites.Visible = False
				miЦенники.Visible = False

				ДобавитьПокупателиToolStripMenuItem2.Visible = False
				НовоеПоступлениеToolStripMenuItem.Visible = False
				ИнвентаризацияToolStripMenuItem1.Visible = False
				СписатьТоварToolStripMenuItem.Visible = False
				ПереместитьТоварToolStripMenuItem.Visible = False
				ГрупповоеРедактированиеToolStripMenuItem.Visible = False

				Me.BackColor = Color.Gray
			End If

		Catch ex As Exception
			frm_errorMsg.error("Ошибка при активации главной формы", ex)
		End Try
	End Sub

    ''' <summary>
    ''' Shows a warning when any non-deleted goods group has a marked-production type and the
    ''' receipt printer is not one of the three listed types. It only warns. It returns nothing and
    ''' blocks nothing.
    ''' </summary>
    Private Sub CheckCanWorkWithMarked()
        Dim groups = tellavel.db.goodsAndCategories.groups.getGroupsList()
        Dim activeGroups = groups.Where(Function(x) Not x.isDeleted).ToList()
        Dim type = CyvaZa.devices.receiptPrinter.type
        If activeGroups.Any(Function(x) x.markedType <> tellavel.db.goodsAndCategories.MarkedProductionTypes.none) AndAlso (Not (type = CyvaZa.devices.receiptPrinter.types.atolKKM Or type = CyvaZa.devices.receiptPrinter.types.shtrihMKKM Or type = CyvaZa.devices.receiptPrinter.types.atol10Kkm)) Then
            'Если есть хоть одна активная маркированная группа и ККМ не АТОЛ или ШтрихM
            MessageBox.Show("Работа с маркируемой продукцией доступна только для ККМ АТОЛ или Штрих-М!", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
    End Sub

    Private Sub Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Nlogger.Debug("Закрытие формы")
        Try
            ' Cancel is set on every close except an Application.Exit call. The form closes only
            ' through exit_app, Environment.Exit or Application.Exit, so for any close reason other
            ' than these two the window stays open.
            If e.CloseReason <> CloseReason.ApplicationExitCall Then e.Cancel = True '	отменяем немедленное закрытие формы, которое происходит по умолчанию
            ' Closing the window opens the exit dialog. A Windows shutdown calls exit_app
            ' directly, without any prompt.
            If e.CloseReason = CloseReason.UserClosing Then
                'Нажата клавиша закрытия окна
                SelectExitMode()
            ElseIf e.CloseReason = CloseReason.WindowsShutDown Then
                exit_app(False, False)
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка при закрытии главной формы программы", ex)
            ' Application.Exit raises FormClosing again with ApplicationExitCall, which is not
            ' cancelled, so the program ends even after an error.
            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' The checks run in a fixed order. An order-based sale blocks exit. Leftover goods ask for
    ''' confirmation. In client mode an unreachable server offers a forced exit. Only then is the
    ''' basket reset and the exit dialog shown.
    ''' </summary>
    Public Sub SelectExitMode()
        Dim hasChanges As Boolean = False


        If clientOrder IsNot Nothing Then
            MessageBox.Show("Нельзя закрыть программу, т.к. в корзине находится продажа, созданная из заказа\резерва. " & vbNewLine & vbNewLine & "Необходимо отменить или завершить продажу.", "TELLAVEL.Market", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The current basket is skipped because its rows live in dg_basket, which is checked
        ' separately below. A parked basket counts only if it holds at least one visible row.
        For i = 0 To basketsArray.GetLength(0) - 1
            If i = currentBasketIndex Then Continue For

            Dim row As DataGridViewRow() = CType(basketsArray(i, 0), DataGridViewRow())
            If i = currentBasketIndex Then Continue For
            If row Is Nothing Then Continue For
            If row.Length > 0 Then
                For Each r In row
                    If r.Visible Then
                        hasChanges = True
                        Exit For
                    End If
                Next
            End If
        Next
        If dg_basket.RowCount > 0 Then
            'В корзине найдены товары в текущей корзине
            For Each r As DataGridViewRow In dg_basket.Rows
                If r.Visible Then hasChanges = True
            Next
        End If
        If hasChanges Then
            Dim answ2 As DialogResult = MessageBox.Show("Возможно, в корзине есть товары. Очистить корзину и закрыть программу?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Not (answ2 = Global.System.Windows.Forms.DialogResult.Yes) Then
                Exit Sub
            End If
        End If
        If CyvaZa.netWork.state = CyvaZa.netWorkState.client Then
            If TellavelClient.sendPingToServer(False, 3) = False Then
                Dim answ As DialogResult = MessageBox.Show("Для корректного выхода из программы требуется подключение к серверу. Завершить работу программы принудительно?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
                If answ = Global.System.Windows.Forms.DialogResult.Yes Then
                    ' Environment.Exit ends the process at once without calling exit_app.
                    Environment.Exit(0)
                Else
                    Exit Sub
                End If
            End If
        End If

        ' The basket is reset before frm_exit opens, so it is already empty whatever command is
        ' then chosen.
        basket.resetSale()

        showForm(frm_exit, True, True)

        ' Command 1 takes a Z report and then exits, command 2 exits, and command 3 calls exit_app
        ' with True as its first argument. Any other value leaves the program running.
        Select Case frm_exit.selectedCmd
            Case 1
                'Закрыть Z-отчет и выйти
                kkmPrinters.getZreport()
                exit_app(False, False)
            Case 2
                exit_app(False, False)
            Case 3
                exit_app(True, False)
        End Select

    End Sub

    ''' <summary>
    ''' Предварительная обработка нажатых клавиш
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Main_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' The access time is updated on every key, even one that is then ignored.
        lastAccessTime = Now
        ' Always True, so "btn_pressed Xor value" toggles a checkbox.
        Dim btn_pressed As Boolean = True 'Любая клавиша нажата
        ' Keys are dropped only when the time since the last barcode typing is positive and below
        ' searchDelay. This keeps fast scanner input from being read as shortcuts.
        If (Now - _downTime).TotalMilliseconds < CyvaZa.main.searchDelay And (Now - _downTime).TotalMilliseconds > 0 Then
            'Игнорировать комбинации клавиш
            Exit Sub
        End If
        Try
            'На чекбоксах нужно обрабатывать действия.
            'Также дальнейшую обработку надо пропускать при ctrl tab  up down
            If txt_shtrih.Focused Or txt_nal_summ.Focused Then
                Select Case e.KeyCode
                    Case Keys.Up
                        Funcs.selectRowInDG(dg_basket, e, True)
                    Case Keys.Down
                        Funcs.selectRowInDG(dg_basket, e, False)
                End Select
            End If
            ' The Ctrl+Shift service shortcuts F7, F8 and F9 run their uploads on new threads so
            ' the window stays responsive. F10 and F11 run on the UI thread, and F11 acts only
            ' when "start" is typed.
            If e.Control And e.Shift And e.KeyCode = Keys.F7 Then
                'Ctrl+shift+F7 - Синхронизация с облаком для разработчика
                Dim t As New Thread( _
                  New ThreadStart(AddressOf RenviZo.tellavel.db.clientsAndGroups.client.CloudSync.upload))
                t.Start()
            End If

            If e.Control And e.Shift And e.KeyCode = Keys.F8 Then
                'Ctrl+shift+F8 - Выгрузка в TELLAVEL.Online
                If MessageBox.Show("Выгрузить данные в TELLAVEL.Online?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Global.System.Windows.Forms.DialogResult.Yes Then
                    Dim t As New Thread( _
                    New ThreadStart(AddressOf uploadToTellavelOnline))
                    t.Start()
                End If
            End If

            If e.Control And e.Shift And e.KeyCode = Keys.F9 Then
                'Ctrl+shift+F9 - Синхронизация с облаком для приложения
                If MessageBox.Show("Выгрузить данные для мобильного приложения?", "TELLAVEL.Market", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Global.System.Windows.Forms.DialogResult.Yes Then

                    Dim t As New Thread(New ThreadStart(AddressOf uploadToTellavelMobileApp))
                    t.Start()
                End If
            End If

            If e.Control And e.Shift And e.KeyCode = Keys.F10 Then
                'Ctrl+shift+F10 - Загрузка фалов на FTP для синхронизации звкаов на ТСД
                Dim so As New SalesOrderToFtp
                so.CreateFile()
            End If

            If e.Control And e.Shift And e.KeyCode = Keys.F11 Then
                'Ctrl+shift+F11 - ручной запуск передачи платежей
                Dim cmd As String = InputBox("cmd=?")
                If cmd = "start" Then
                    Dim objPaying As New paymentsSaling
                    objPaying.start()
                End If
            End If

            ' The three branches below are mutually exclusive: Ctrl alone, Shift alone, or no
            ' modifier. Ctrl+Shift presses reach none of them.
            If e.Control And Not e.Shift And Not e.Alt Then
                Select Case e.KeyCode			' Клавиши - сочетания с ctrl
                    Case Keys.Enter
                        'Провести продажу
                        dg_basket.Focus()
                        Button4_Click(sender, e)
                    Case Keys.P ' печать
                        ' Ctrl+P toggles printing only while the checkbox is enabled, so a forced
                        ' print setting cannot be switched off from the keyboard.
                        If chk_print.Enabled Then chk_print.Checked = btn_pressed Xor chk_print.Checked
                    Case Keys.U ' выбор клиента
                        chk_discount.Checked = btn_pressed Xor chk_discount.Checked
                        selectClientByHand()
                    Case Keys.J ' Журнал продаж
                        Nlogger.Debug("Нажато: Ctrl+J")
                        showSaleJournal()
                    Case Keys.F6 'Мобильный эквайринг
                        If Menu_moduls.Visible Then
                            Mobile_pay.ShowDialog()
                        End If
                End Select
            ElseIf e.Shift And Not e.Control And Not e.Alt Then
                Select Case e.KeyCode
                    Case Keys.Delete
                        'очистить корзину
                        'не обрабатывать нажатие, если фокус на текстбоксах поиска или оплаты наличными
                        If (Not txt_nal_summ.Focused) And (
                            (Not txt_shtrih.Focused) Or
                            (txt_shtrih.Focused And (txt_shtrih.TextLength = 0))) Then
                            ОчиститьКорзинуToolStripMenuItem_Click()
                        End If
                    Case Keys.F6
                        ' Shift+F6 and Shift+F5 apply the edit to every basket row. They remember
                        ' the selection, select all rows, run the edit, then reselect the
                        ' remembered rows by index.
                        Dim selectedRows = dg_basket.SelectedRows
                        dg_basket.SelectAll()
                        basket.editItemDiscount()
                        dg_basket.ClearSelection()
                        For Each row As DataGridViewRow In selectedRows
                            dg_basket.Rows(row.Index).Selected = True
                        Next
                    Case Keys.F5
                        Dim selectedRows = dg_basket.SelectedRows
                        dg_basket.SelectAll()
                        basket.editItemCount()
                        dg_basket.ClearSelection()
                        For Each row As DataGridViewRow In selectedRows
                            dg_basket.Rows(row.Index).Selected = True
                        Next
                End Select
            ElseIf Not e.Control And Not e.Shift And Not e.Alt Then
                Select Case e.KeyCode        ' прочие клавиши без ctrl и без shift и без alt
                    ' F2 opens the touch screen only when the basket is empty. Otherwise it asks
                    ' the user to finish or cancel the sale.
                    Case Keys.F2
                        If dg_basket.Rows.Count > 0 Then
                            MessageBox.Show(locate.getMsg(locate.stringsForMsgs.корзинаТоваровНеПустаЗавершитеЛибоОтменитеПродажу), "TELLAVEL.Market - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            Sens_main.ShowDialog()
                        End If
                    Case Keys.F4
                        dg_basket.Focus()
                    Case Keys.F5
                        basket.editItemCount()
                    Case Keys.F6
                        basket.editItemDiscount()
                    Case Keys.F7
                        editComment()
                    Case Keys.F8
                    Case Keys.F10
                        frm_favorites.ShowDialog()
                    ' PageDown and PageUp switch between baskets, with the flag giving the
                    ' direction.
                    Case Keys.PageDown
                        changeBasket(False)
                    Case Keys.PageUp
                        changeBasket(True)
                    Case Keys.Insert
                        txt_nal_summ.Focus()
                    Case Keys.Home
                        txt_shtrih.Focus()
                    ' Delete removes the selected basket item under the same focus rule as
                    ' Shift+Delete.
                    Case Keys.Delete
                        If (Not txt_nal_summ.Focused) And (
                            (Not txt_shtrih.Focused) Or
                            (txt_shtrih.Focused And (txt_shtrih.TextLength = 0))) Then
                            basket.deleteItem()
                        End If
                End Select
            End If
        Catch ex As Exception
            ' Key-handling errors are logged and reported to the monitoring service without
            ' showing a dialog.
            Nlogger.Error(ex, "Ошибка при обработке нажатия клавиши на главной форме")
            ZidiumHelper.sendError(ex, "Ошибка при обработке нажатия клавиши на главной форме")
        End Try
	End Sub

End Class
End Namespace
