' Loads every waybill with its goods lines and payments from the database in one batched query and
' builds them into in-memory objects. getWaybillsList reads three result tables. It first turns
' all goods rows and all payment rows into two flat lists. It then builds each waybill and
' attaches lazy filters over those shared lists, matched by waybill id. Flag columns count as true
' only when they equal 1, and the time taken by each stage is written to debug output.
Namespace RenviZo.tellavel.db

    ''' <summary>
    ''' Класс с накладными
    ''' </summary>
    Friend Structure waybills

        ''' <summary>
        ''' A waybill header; itemsList and paymentsList start as empty lists and are replaced by
        ''' getWaybillsList with queries over the rows it loads.
        ''' </summary>
        Class waybill

            ''' <summary>
            ''' Номер накладной в базе
            ''' </summary>
            Property id As Integer

            ''' <summary>
            ''' Номер накладной
            ''' </summary>
            Property number As String

            ''' <summary>
            ''' Дата приходной накладной
            ''' </summary>
            Property dateTime As Date = Now

            ''' <summary>
            ''' Номер поставщика
            ''' </summary>
            Property supplierId As Integer

            ''' <summary>
            ''' Номер пользователя, проводившего накладную
            ''' </summary>
            Property userId As Integer

            ''' <summary>
            ''' Признак того, что накладная находится в пути
            ''' </summary>
            Property inWay As Boolean = False

            ''' <summary>
            ''' признак того, что накладная удалена
            ''' </summary>
            Property isDeleted As Boolean = False

            ''' <summary>
            ''' Признак того, что по накладной есть платежи
            ''' </summary>
            Property withPayments As Boolean = False

            ''' <summary>
            ''' Комментарий
            ''' </summary>
            Property comment As String

            ''' <summary>
            ''' Список товаров в накладной
            ''' </summary>
            Property itemsList As IEnumerable(Of item) = New List(Of item)

            ''' <summary>
            ''' Список платежей
            ''' </summary>
            Property paymentsList As IEnumerable(Of payment) = New List(Of payment)

            Function save() As Boolean


                Return Nothing
            End Function

        End Class

        ''' <summary>
        ''' One goods line of a waybill, tied to its header through waybillId; quantity is filled
        ''' from the income column and incomePrice from in_price.
        ''' </summary>
        Class item

            Property id As Integer

            Property waybillId As Integer

            Property goodId As Integer

            Property incomePrice As Decimal

            Property quantity As Decimal

            Property isDeleted As Boolean = False

            Property modificationId As Integer

        End Class

        ''' <summary>
        ''' One payment against a waybill, linked by waybillId; summ holds the paid amount and
        ''' method keeps the raw number from the method column.
        ''' </summary>
        Class payment
            Property id As Integer

            Property waybillId As Integer

            Property dateTime As Date = Now

            Property summ As Decimal

            Property method As Integer

            Property comment As String

            Property userId As Integer

            Property isDeleted As Boolean = False

        End Class

        Public Shared Function getWaybillsList() As IEnumerable(Of waybill)
            Dim ret As New List(Of waybill)

            ' These two lists hold the rows of all waybills together; each waybill later sees only
            ' its own rows through a filter on waybillId.
            Dim goods As New List(Of item)
            Dim payments As New List(Of payment)

            Dim sw As New Stopwatch

            sw.Start()

            ' The three SELECT statements must stay in this order, because the results are read by
            ' position as Tables(0), Tables(1) and Tables(2). None of them has a WHERE clause, so
            ' deleted rows are loaded too and carry their isDeleted flag.
            Dim selectString As String = "SELECT " & _
                                            "id, " & _
                                            "date_time, " & _
                                            "supplier_id, " & _
                                            "user_id, " & _
                                            "number, " & _
                                            "comment, " & _
                                            "in_way, " & _
                                            "is_deleted, " & _
                                            "with_payments " & _
                                            "FROM waybills;" & _
                                        "SELECT " & _
                                            "id, " & _
                                            "waybill_id, " & _
                                            "good_id, " & _
                                            "income, " & _
                                            "in_price, " & _
                                            "is_deleted, " & _
                                            "mod_id " & _
                                            "FROM waybill_items;" & _
                                        "SELECT " & _
                                                "id, " & _
                                                "waybill_id, " & _
                                                "date_time, " & _
                                                "summ, " & _
                                                "method, " & _
                                                "comment, " & _
                                                "user_id, " & _
                                                "is_deleted " & _
                                                "FROM waybill_payments"

            Dim Result As DataSet = SQL.SQLSelect(selectString)

            Dim waybills As EnumerableRowCollection(Of DataRow) = Result.Tables(0).AsEnumerable
            Dim items As EnumerableRowCollection(Of DataRow) = Result.Tables(1).AsEnumerable
            Dim paymentRows As EnumerableRowCollection(Of DataRow) = Result.Tables(2).AsEnumerable

            ' Debug.WriteLine calls run only in debug builds; the stopwatch is restarted after
            ' each stage so every message times that stage alone.
            Debug.WriteLine("Данные из БД загружены за " & sw.Elapsed.TotalSeconds.ToString("N4"))
            sw.Restart()

            'собираем товары в список
            For Each r As DataRow In items

                Dim _newItem As New item

                ' Values are assigned from Object without an explicit conversion and rely on
                ' implicit conversion; a NULL in any of these columns throws instead of giving
                ' zero.
                _newItem.goodId = r("good_id")
                _newItem.id = r("id")
                _newItem.incomePrice = r("in_price")

                ' Only the value 1 counts as deleted: 0, 2 or any other number gives False.
                _newItem.isDeleted = CInt(r("is_deleted")) = 1
                _newItem.modificationId = r("mod_id")
                _newItem.quantity = r("income")
                _newItem.waybillId = r("waybill_id")

                goods.Add(_newItem)

            Next

            Debug.WriteLine("Товары загружены за " & sw.Elapsed.TotalSeconds.ToString("N4"))
            sw.Restart()

            'собираем платежи в список
            For Each row As DataRow In paymentRows

                Dim _newPayment As New payment

                _newPayment.id = row("id")
                _newPayment.dateTime = row("date_time")
                _newPayment.comment = row("comment").ToString
                _newPayment.isDeleted = CInt(row("is_deleted")) = 1
                _newPayment.method = row("method")
                _newPayment.summ = row("summ")
                _newPayment.userId = row("user_id")
                _newPayment.waybillId = row("waybill_id")

                payments.Add(_newPayment)

            Next

            Debug.WriteLine("Платежи загружены за " & sw.Elapsed.TotalSeconds.ToString("N4"))
            sw.Restart()

            'собираем накладные в список
            For Each row As DataRow In waybills

                ' wbId is declared inside the loop body, so the queries built below capture this
                ' row's id and not the last one.
                Dim wbId As Integer = row("id")

                Dim wb As New waybill

                wb.id = wbId
                wb.comment = row("comment").ToString
                wb.dateTime = CDate(row("date_time"))
                wb.inWay = CInt(row("in_way")) = 1
                wb.isDeleted = CInt(row("is_deleted")) = 1
                wb.number = row("number").ToString
                wb.supplierId = CInt(row("supplier_id"))
                wb.userId = CInt(row("user_id"))
                wb.withPayments = CInt(row("with_payments")) = 1


                ' These are deferred PLINQ queries, not copied lists. Each enumeration scans the
                ' whole shared goods or payments list again, and results are not guaranteed to
                ' come back in list order. A waybill with no matching rows gets an empty sequence.
                ' Example: with 1000 item rows and 200 waybills, enumerating every itemsList once
                ' checks 200000 rows.
                wb.itemsList = From x In goods.AsParallel Where x.waybillId = wbId
                wb.paymentsList = From x In payments.AsParallel Where x.waybillId = wbId

                ret.Add(wb)

            Next

            Debug.WriteLine("Накладные загружены за " & sw.Elapsed.TotalSeconds.ToString("N4"))
            sw.Restart()

            ' AsEnumerable only changes the declared type; callers still receive the List built
            ' above, in the row order of the waybills table.
            Return ret.AsEnumerable
        End Function

    End Structure

End Namespace
