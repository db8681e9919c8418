' Loads sales with their line items and payments from the database in one three-query batch, then
' filters them in memory. GetList first builds flat lists of items and payments. It then gives
' each sale lazy queries that pick out the rows whose saleId matches its id. GetFilteredList
' always starts from the full GetList result and narrows it by id, then deleted flag, then date
' period. Sale, Item and Payment mirror the selected columns, while SalesFilter and its DatePeriod
' hold the criteria.
Namespace RenviZo.tellavel.db.SalesAndReturns
Class Sales
	Public Shared Function GetList() As IEnumerable(Of Sale)
		Dim ret = New List(Of Sale)
		Dim itemsL = New List(Of Item)
		Dim payL = New List(Of Payment)

		' The three SELECTs come back as tables 0, 1 and 2 in statement order, which the indexing
		' below relies on; with no WHERE clause every sale, item and payment is read, deleted rows
		' included.
		Dim ds = SQL.SQLSelect("SELECT id, date_time, comment, client_id, user_id, is_deleted, discount, section_id, is_fiscal FROM sales; SELECT id, sale_id, good_id, count, discount, price, comment, is_deleted, mod_id, in_price2 FROM sale_items; SELECT id, sale_id, date_time, summ, method, comment, user_id, is_deleted, section_id FROM sales_payments; ")

		Dim dt = ds.Tables(0)
		Dim itt = ds.Tables(1)
		Dim payt = ds.Tables(2)
		For Each r As DataRow In itt.Rows
			' A flag column maps to True only when it equals 1, so any other stored value reads as
			' not deleted.
			itemsL.Add(New Item With {.id = CType(r("id"), Integer), .comment = r("comment").ToString, .discount = CDec(r("discount")),
				.goodId = CInt(r("good_id")), .incomePrice = CDec(r("in_price2")), .isDeleted = CType(r("is_deleted"), Integer) = 1,
				.modId = CType(r("mod_id"), Integer), .price = CDec(r("price")), .quantity = CDec(r("count")),
				.saleId = CType(r("sale_id"), Integer)})
		Next
		For Each r As DataRow In payt.Rows
			payL.Add(New Payment() With {.id = CType(r("id"), Integer), .comment = r("comment").ToString, .dateTime = CType(r("date_time"), Date),
	.isDeleted = CType(r("is_deleted"), Integer) = 1, .Method = CType(r("method"), Integer), .saleId = CType(r("sale_id"), Integer), .sectionId = CType(r("section_id"), Integer), .Sum = CDec(r("summ")), .userId = CType(r("user_id"), Integer)})
		Next
		For Each r As DataRow In dt.Rows
			Dim id = CType(r("id"), Integer)
			ret.Add(New Sale() With {.clientId = CType(r("client_id"), Integer), .comment = r("comment").ToString, .dateTime = CType(r("date_time"), Date), .discount = CDec(r("discount")),
				.id = id, .isDeleted = CType(r("is_deleted"), Integer) = 1, .isFiscal = CType(r("is_fiscal"), Integer) = 1,
				.sectionId = CType(r("section_id"), Integer), .UserId = CType(r("user_id"), Integer), .ItemsList = itemsL.AsParallel.Where(Function(x) x.saleId = id),
				.PaymentsList = payL.AsParallel.Where(Function(x) x.saleId = id)})
		Next
		Return ret.AsEnumerable
	End Function
	Public Shared Function GetFilteredList(filter As SalesFilter) As IEnumerable(Of Sale)
		Dim list = GetList()
		If filter.Ids.Any() Then
			' Join keeps only sales whose id is in Ids, once per match, so Ids {3, 3} yields sale
			' 3 twice; an empty Ids list skips this step and leaves the list unfiltered.
			list = list.Join(filter.Ids, Function(s) s.id, Function(id) id, Function(s, id) s)
		End If
		If (filter.NotDeleted) Then
			list = list.Where(Function(s) Not s.isDeleted)
		End If
		If (Not IsNothing(filter.Period)) Then
			' Both bounds are inclusive, and ToList runs the earlier Join and Where before the
			' date test is applied.
			list = list.ToList().Where(Function(s) s.dateTime >= filter.Period.Start And s.dateTime <= filter.Period.End)
		End If
		Return list
	End Function
	Public Class Sale
		Public Sub New()
			' GetList overwrites this default with the stored date.
			dateTime = Now()
			isDeleted = False
		End Sub
		Property id As Integer
		Property comment As String
		Property dateTime As Date
		Property clientId As Integer
		Property discount As Decimal
		Property sectionId As Integer
		Property isFiscal As Boolean
		Property isDeleted As Boolean
		Property UserId As Integer
		Property PaymentsList As IEnumerable(Of Payment)
		Property ItemsList As IEnumerable(Of Item)
	End Class
	Public Class Item
		Sub New()
			isDeleted = False
		End Sub
		Property id As Integer
		Property goodId As Integer
		Property quantity As Decimal
		Property discount As Decimal
		Property price As Decimal
		Property comment As String
		Property modId As Integer
		Property incomePrice As Decimal
		Property isDeleted As Boolean
		Property saleId As Integer
	End Class
	Public Class Payment
		Sub New()
			dateTime = Now()
			isDeleted = False
		End Sub
		Property id As Integer
		Property dateTime As DateTime
		Property comment As String
		Property userId As Integer
		Property sectionId As Integer
		Property saleId As Integer
		Property isDeleted As Boolean
		Property Sum As Decimal
		Property Method As Integer
	End Class
	Public Class SalesFilter
		Sub New()
			Ids = New List(Of Integer)
			NotDeleted = False
		End Sub
		Property Ids As List(Of Integer)
		Property NotDeleted As Boolean
		Property Period As DatePeriod
		Public Class DatePeriod
			Sub New()
				' A new DatePeriod spans from an early fixed start up to the moment it is
				' constructed, so sales dated later than that are excluded unless End is reset.
				Start = New Date(1900, 1, 1)
				[End] = Now()
			End Sub
			Property Start As Date
			Property [End] As Date
		End Class
	End Class
End Class
End Namespace
