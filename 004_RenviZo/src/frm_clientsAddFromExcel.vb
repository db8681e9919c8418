Imports RenviZo.tellavel.db.clientsAndGroups

Namespace RenviZo
''' <summary>
''' Form that imports customers from an Excel sheet. The user opens a workbook, picks a sheet and
''' gives a column number for each field, and saving writes one Clients row per usable sheet row.
''' </summary>
Public Class frm_clientsAddFromExcel
	''' <summary>
	''' Path returned by getSheetsFromDocument in cmd_open_Click. An empty value means no document
	''' was accepted, and loadDataFromDocument opens this path rather than the text box contents.
	''' </summary>
	Private tempExcelFilePath As String


	Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Closes the form at once if the access check for adding clients returns the cancel id.
	''' Otherwise it resets every input to its unmapped state.
	''' </summary>
	Private Sub frm_clientsAddFromExcel_Load(sender As Object, e As EventArgs) Handles Me.Load
		'Проверить наличие доступа
		If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.clients_add, -1, False) = defs.authUserId_cancel Then
			Me.Close()
			Exit Sub
		End If
		chk_dontLoadIfCardExist.Checked = False
		' A column number of 0 means "not mapped". loadDataFromDocument subtracts 1, and the
		' resulting -1 makes it skip that field.
		For Each iNum As NumericUpDown In {num_cardBarcode, num_discount, num_name, num_phone, num_sumSales, num_Birthday}
			iNum.Value = 0
		Next
		txt_pathToExcelFile.Clear()


		Me.BackColor = design.backColor

		Call translateForm(Me, Nothing)
		Call setButtonStyle(cmd_save, cmd_cancel, {cmd_open}, Nothing)

		' These groups stay disabled until cmd_open_Click gets a non-empty path back. This keeps
		' column and sheet choices tied to an opened document.
		Me.g_collumns.Enabled = False
		Me.g_sheetWithData.Enabled = False
		Me.g_barcodeCard.Enabled = False


		' The active sheet is the default, and the sheet combo only becomes usable through
		' r_selectedSheet_CheckedChanged.
		Me.r_activeSheet.Checked = True
		Me.cmo_dataSheet.Enabled = False

		'Очистить столбцы
		For Each iLbl As Label In {lbl_cardBarcodeCollumn, lbl_discountCollumn, lbl_nameCollumn, lbl_phoneCollumn, lbl_sumSalesCollumn, lbl_BirthdayCollumn}
			iLbl.Text = String.Empty
		Next
	End Sub

	Private Sub cmd_open_Click(sender As Object, e As EventArgs) Handles cmd_open.Click
		Try
			'Open fileDialog
			Dim openDialog As New OpenFileDialog
			With openDialog
				.Title = "Выберите документ"
				.Filter = "Книга Excel |*.xls; *.xlsx;|Все файлы|*.*"
				.FileName = String.Empty
				.ShowDialog()
			End With

			'Выбранный документ
			txt_pathToExcelFile.Text = openDialog.FileName

			'Очистить данные по листам
			Me.tempExcelFilePath = getSheetsFromDocument(cmo_dataSheet, txt_pathToExcelFile.Text)

			' The mapping groups are enabled only when a non-empty path came back. Otherwise the
			' path box is cleared so cmd_save_Click's empty-path check stops the import.
			If tempExcelFilePath.Length > 0 Then
				Me.g_sheetWithData.Enabled = True
				Me.g_collumns.Enabled = True
				Me.g_barcodeCard.Enabled = True
			Else
				txt_pathToExcelFile.Clear()
				Exit Sub
			End If
		Catch ex As Exception
			frm_errorMsg.error("Ошибка при выборе документа", ex, True)
		End Try
	End Sub

	Private Sub r_selectedSheet_CheckedChanged(sender As Object, e As EventArgs) Handles r_selectedSheet.CheckedChanged
		Me.cmo_dataSheet.Enabled = Me.r_selectedSheet.Checked
	End Sub

	''' <summary>
	''' One handler serves all six spinners and finds the matching label by name. Mid(name, 5) drops
	''' the "num_" prefix, so num_phone gives "phone" and matches lbl_phoneCollumn. The label then
	''' shows the number as a column letter through Num2ABC.
	''' </summary>
	Private Sub num_name_ValueChanged(sender As Object, e As EventArgs) Handles num_cardBarcode.ValueChanged, num_discount.ValueChanged, num_phone.ValueChanged, num_name.ValueChanged, num_sumSales.ValueChanged, num_Birthday.ValueChanged
		'Обновить индекс столбца
		Dim iNum As NumericUpDown = CType(sender, NumericUpDown)
		For Each iLbl In {lbl_cardBarcodeCollumn, lbl_discountCollumn, lbl_nameCollumn, lbl_phoneCollumn, lbl_sumSalesCollumn, lbl_BirthdayCollumn}
			If iLbl.Name.ToLower.StartsWith("lbl_" & Mid(iNum.Name.ToLower, 5)) Then
				iLbl.Text = Num2ABC(CInt(iNum.Value))
			End If
		Next
	End Sub

	''' <summary>
	''' The checks run in order: path, then sheet (only when "selected sheet" is chosen), then the
	''' name column. The name column is the only mandatory mapping; every other field may stay 0.
	''' </summary>
	Private Sub cmd_save_Click(sender As Object, e As EventArgs) Handles cmd_save.Click
		'Проверка на наличие данных
		If txt_pathToExcelFile.TextLength = 0 Then
			showTip("Не указан путь", "Необходимо выбрать документ, из которого будут загружены данные.", txt_pathToExcelFile, ToolTipIcon.Error, False, Funcs.TipPosition.bottom)
		ElseIf r_selectedSheet.Checked And cmo_dataSheet.SelectedIndex = -1 Then
			showTip("Не выбран лист", "Необходимо выбрать лист документа, из которого будут загружены данные.", cmo_dataSheet, ToolTipIcon.Error, False, Funcs.TipPosition.bottom)
		ElseIf num_name.Value = 0 Then
			showTip("Не указан столбец", "Необходимо указать столбец, из которого будут загружены ФИО покупателя.", num_name, ToolTipIcon.Error, False, Funcs.TipPosition.bottom)
		Else
			'Выполнить загрузку
			Call loadDataFromDocument()
			'Закрыть форму
			Me.Close()
		End If
	End Sub

	''' <summary>
	''' Reads the workbook, then walks every sheet row and inserts a client for each row with a
	''' non-empty name. All inserts share one transaction, and any exception after the file is open
	''' rolls them back.
	''' </summary>
	Private Sub loadDataFromDocument()
		Dim MyExcelDoc As NPOI.SS.UserModel.IWorkbook
		Dim MySheet As NPOI.SS.UserModel.ISheet
		Dim MaxRow, indx_nm, indx_phn, indx_dsc, indx_crd_brc, indx_sm_slss, indx_dtb, loadRecords As Integer

		Try
			Try
				' The workbook is fully read by its constructor, so the stream can be disposed
				' right after. An ".xlsx" ending selects the XSSF reader, and anything else is
				' read as an old-format HSSF workbook.
				Using file As New IO.FileStream(Me.tempExcelFilePath, IO.FileMode.Open, IO.FileAccess.Read)
				If Me.tempExcelFilePath.EndsWith(".xlsx") Then
					MyExcelDoc = New NPOI.XSSF.UserModel.XSSFWorkbook(file)
				Else
					MyExcelDoc = New NPOI.HSSF.UserModel.HSSFWorkbook(file)
				End If
				End Using
			Catch ex As Exception
				frm_errorMsg.error("Ошибка при открытии файла накладной", ex, True)
				Exit Sub
			End Try

			'Получить лист
			If r_activeSheet.Checked Then
				MySheet = MyExcelDoc.GetSheetAt(MyExcelDoc.ActiveSheetIndex)
			Else
				Dim indx As Integer = cmo_dataSheet.SelectedIndex
				MySheet = MyExcelDoc.GetSheetAt(indx)
			End If

			'Номер последней строки
			MaxRow = MySheet.LastRowNum
			nlogger.Debug("Количество строк: " & MaxRow)

			'Получить данные по индексам строк
			indx_nm = CInt(num_name.Value) - 1
			indx_phn = CInt(num_phone.Value) - 1
			indx_dsc = CInt(num_discount.Value) - 1
			indx_crd_brc = CInt(num_cardBarcode.Value) - 1
			indx_sm_slss = CInt(num_sumSales.Value) - 1
			indx_dtb = CInt(num_Birthday.Value) - 1

			loadRecords = 0

			'Получить списки покупателей и групп
			Dim clients = client.getClientsList(True, -1)
			Dim grups = group.getGroupsList(True, -1)

			'Транзакция
			nlogger.Debug("Начинаю транзакцию и цикл")
			SQL.SQLbegin()
			' LastRowNum is zero-based, so the inclusive range visits the last row too.
			For index As Integer = 0 To MaxRow
				Dim name_client As String = String.Empty
				Dim phone_client As String = String.Empty
				Dim discount_client As Decimal = 0
				Dim cardBrc_client As String = String.Empty
				Dim sumsales_client As Decimal = 0
				' These defaults are what gets stored when a mapped cell is empty or unreadable.
				' Unmapped fields also keep them, for example a 1900-01-01 birthday.
				Dim DateBirthday As Date = New Date(1900, 1, 1)

				Dim iRow As NPOI.SS.UserModel.IRow = MySheet.GetRow(index)
				' GetRow returns Nothing for rows that were never written, so gaps in the sheet
				' are skipped.
				If IsNothing(iRow) Then
					Continue For
				End If

				'Получить данные и проверить соответствие перед добавлением

				'ФИО покупателя
				Dim cellName As NPOI.SS.UserModel.ICell = iRow.GetCell(indx_nm)
				'Проверяем, что ячейка не пустая
				If IsNothing(cellName) Then Continue For
				'Получаем значение из строки
				Dim nameValue = Funcs.getValueFromExcelCell(cellName, False)
				If IsNothing(nameValue) Then
					Continue For
				End If
				name_client = Trim(nameValue.ToString)
				If name_client.Length = 0 Then Continue For

				Dim group_id As Integer

				' Номер телефона
				If indx_phn > -1 Then
					Dim cellPhone As NPOI.SS.UserModel.ICell = iRow.GetCell(indx_phn)
					Dim visualPhoneCell As Boolean = False
					Dim phoneValue = Funcs.getValueFromExcelCell(cellPhone, False)
					If IsNothing(phoneValue) Then
						visualPhoneCell = True
					Else
						phone_client = Trim(phoneValue.ToString)
						If phone_client.Length = 0 Then visualPhoneCell = True
					End If

				End If

				' Дата рождения
				If indx_dtb > -1 Then
					Dim CellBirthday As NPOI.SS.UserModel.ICell = iRow.GetCell(indx_dtb)
					Dim DateBirthdayWrite As Boolean = False

					Dim dttimBirthday As New Date(1900, 1, 1)
					Try
						' DateCellValue throws for cells it cannot read as dates. In that case, or
						' when it yields a year of 1900 or earlier, the code falls back to
						' converting the generic cell value below.
						dttimBirthday = CellBirthday.DateCellValue
					Catch

					End Try

					' Дата рождения
					Dim valueBirthday = Funcs.getValueFromExcelCell(CellBirthday, False)

					If Not (dttimBirthday.Year > 1900) Then
						If IsNothing(valueBirthday) Then
						Else
							Try
								' Converts the cell value to Date implicitly. If that fails, the
								' 1900-01-01 default is kept.
								DateBirthday = valueBirthday
							Catch
							End Try
						End If
					Else
						DateBirthday = dttimBirthday
					End If
					Debug.WriteLine("bir: " & DateBirthday.ToShortDateString)

				End If


				' Личная скидка
				If indx_dsc > -1 Then
					Dim CellDiscount As NPOI.SS.UserModel.ICell = iRow.GetCell(indx_dsc)
					Dim wr_discount As Boolean = False
					Dim value_discount = Funcs.getValueFromExcelCell(CellDiscount, False)
					If IsNothing(value_discount) Then
						wr_discount = True

					Else
						' Val reads only the leading number, so text such as "15%" gives 15 and
						' non-numeric text gives 0.
						discount_client = Val(value_discount)
					End If


				End If
				' Штрих код и номер карточки
				If indx_crd_brc > -1 Then
					Dim CellBrc As NPOI.SS.UserModel.ICell = iRow.GetCell(indx_crd_brc)
					Dim wr_Brc As Boolean = False
					Dim Brc_value = Funcs.getValueFromExcelCell(CellBrc, False)
					If IsNothing(Brc_value) Then
						wr_Brc = True

					Else
						cardBrc_client = Trim(Brc_value.ToString)

						' With the option on, a row whose non-empty card code already exists among
						' the loaded clients is skipped entirely. Rows with an empty card code are
						' still loaded.
						If chk_dontLoadIfCardExist.Checked Then
							If Not cardBrc_client.Length > 0 Then
							Else
								Debug.WriteLine("Пропускаю, т.к. такая карта есть в базе:" & cardBrc_client)
								'Проверяем наличие карты в базе
								If clients.Where(Function(c) c.card = cardBrc_client).Count > 0 Then Continue For
							End If
						End If

					End If

				End If

				' Сумма покупок
				If indx_sm_slss > -1 Then
					Dim CellSumSales As NPOI.SS.UserModel.ICell = iRow.GetCell(indx_sm_slss)
					Dim wr_ss As Boolean = False
					Dim value_sales = Funcs.getValueFromExcelCell(CellSumSales, False)
					If IsNothing(value_sales) Then
						wr_ss = True

					Else
						sumsales_client = Val(value_sales)
					End If
				End If

				' Discounts above 100 are clamped to 100. Values below that pass through
				' unchanged.
				If discount_client > 100 Then discount_client = 100

				'Группа покупателя по скидке
				Dim igroups = grups.Where(Function(g) g.discount = discount_client And g.maxCreditSumm = -1 And Not g.nonUseBonus And g.priceColumn = 0)
				If igroups.Count = 0 Then
					Dim ngrp As New group With {
						.name = "Группа (" & discount_client & "%)",
						.discount = discount_client,
						.maxCreditSumm = -1,
						.nonUseBonus = False,
						.priceColumn = 0
					}
					ngrp.save()


					group_id = ngrp.id
					grups = group.getGroupsList(True, -1)
				Else
					group_id = igroups.First.id
				End If

				'Загрузка
				Debug.WriteLine("Покупатель:" & name_client & "\" & cardBrc_client & "\" & discount_client)
				' Text values go through TextSQL, and amounts and dates go through SummSQL and
				' dateSQL before concatenation. date_in is the import time, and extPriceId and
				' is_deleted are fixed at 0.
				SQL.SQLInsertUpdate("INSERT INTO Clients " _
						& "(name, phone, discount, date_in, extPriceId, card_barcode, startSaleSumm, is_deleted, group_id, birthday)" _
						& " VALUES ('" & TextSQL(name_client) & "', '" & TextSQL(phone_client) & "'," _
						& SummSQL(discount_client) & ", " & dateSQL(Now) & ", 0, '" & TextSQL(cardBrc_client) & "', " & SummSQL(sumsales_client) & ",0, " & group_id & ", " & dateSQL(DateBirthday) & ")", True)
				' Counts only rows that reached the insert. Skipped rows are not included in the
				' number shown in the notification.
				loadRecords += 1

			Next

			'Коммитить
			SQL.SQlcommit()
			showNotification("Данные успешно загружены",
							 "Из документа загружено " & loadRecords & " записей о покупателях.", 10, False)
		Catch ex As Exception
			' An exception anywhere in the loop undoes every row inserted so far, so the load is
			' all or nothing.
			SQL.SQLrollback()
			frm_errorMsg.error("Ошибка при загрузке данных из документа", ex, True)
		End Try
	End Sub

	Private Sub num_name_ValueChanged(sender As Object, e As KeyEventArgs) Handles num_cardBarcode.KeyUp, num_discount.KeyUp, num_phone.KeyUp, num_name.KeyUp, num_sumSales.KeyUp, num_Birthday.KeyUp
	End Sub
End Class
End Namespace
