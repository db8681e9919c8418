Namespace RenviZo.tellavel.devices.kkm

    ''' <summary>
    ''' Результат действия на ККМ.
    ''' </summary>
    Public Class actionResult
        Public result As results

        Enum results
            done
            unknown
        End Enum
    End Class

    Public Enum textPosition
        left
        center
        right
    End Enum

    ''' <summary>
    ''' xReport - то же, что printXreport: оба печатают X-отчет без гашения.
    ''' </summary>
    Public Enum reportTypes
        printXreport
        xReport = printXreport
        xWithGoodsReport
    End Enum

    Public Enum chequeTypes
        saleCheque
        returnCheque
    End Enum

    Public Enum chequeFiscalTypes
        fiscalCheque
        nonFiscalCheque
        serviceCheque
    End Enum

    ''' <summary>
    ''' Первые три значения совпадают с кодами способов оплаты в программе (0 - наличные, 1 - карта,
    ''' 2 - безнал), frm_Credits передаёт код как есть.
    ''' </summary>
    Public Enum paymentTypes
        cashPayment
        cardPayment
        nonCashPayment
        bonusPayment
        certificatePayment
        prePayment
        creditPayment
    End Enum

    Public Class chequePayment
        Public method As paymentTypes
        Public summ As Decimal
    End Class

    ''' <summary>
    ''' Позиция чека. discount - скидка на позицию в процентах.
    ''' </summary>
    Public Class chequeGood
        Public id As Integer
        Public name As String = String.Empty
        Public price As Decimal
        Public quantity As Decimal
        Public discount As Decimal
        ''' <summary>
        ''' Номер отдела (секции) ККМ
        ''' </summary>
        Public kkmSectiona As Integer
        ''' <summary>
        ''' Ставка налога, 1 - 6 (1 - без НДС)
        ''' </summary>
        Public taxNumber As Integer
        Public taxSystem As entity.taxSystems_RU = entity.taxSystems_RU.none
        ''' <summary>
        ''' Признак предмета расчета (реквизит 1212)
        ''' </summary>
        Public ffdGoodType As tellavel.db.goodsAndCategories.ffdGoodsTypes
        ''' <summary>
        ''' Признак способа расчета (реквизит 1214), по умолчанию - полный расчет.
        ''' </summary>
        Public ffdPaymentMode As Integer = ffdPaymentModes.fullPayment
        Public markedType As tellavel.db.goodsAndCategories.MarkedProductionTypes
        Public modName As String = String.Empty
        ''' <summary>
        ''' Комментарий к позиции; для маркированного товара - код маркировки.
        ''' </summary>
        Public comment As String = String.Empty
        Public urkUktzed As String = String.Empty
        Public isUkrExcise As Boolean

        Friend Function copy() As chequeGood
            Return DirectCast(MemberwiseClone(), chequeGood)
        End Function

        ''' <summary>
        ''' Значения реквизита 1214 по ФФД.
        ''' </summary>
        Enum ffdPaymentModes
            fullPrePayment = 1
            prePayment = 2
            advance = 3
            fullPayment = 4
            partialPaymentAndCredit = 5
            credit = 6
            payCredit = 7
        End Enum
    End Class

    ''' <summary>
    ''' Чек, который печатает baseKkm.printCheque.
    ''' </summary>
    Public Class chequeData
        Public userId As Integer = -1
        Public userName As String = "Кассир"
        Public userInn As String = String.Empty
        ''' <summary>
        ''' -1 - чек без покупателя
        ''' </summary>
        Public clientId As Integer = -1
        Public saleNumber As Integer
        Public cafeTableNum As Integer
        Public chequeDate As Date = Now
        Public chequeType As chequeTypes = chequeTypes.saleCheque
        Public fiscalType As chequeFiscalTypes = chequeFiscalTypes.fiscalCheque
        ''' <summary>
        ''' Система налогообложения чека; none - та, что общая у всех позиций (см. baseKkm.printCheque).
        ''' </summary>
        Public taxSystem As entity.taxSystems_RU = entity.taxSystems_RU.none
        ''' <summary>
        ''' Телефон или e-mail покупателя для электронного чека (реквизит 1008)
        ''' </summary>
        Public sendAddress As String = String.Empty
        ''' <summary>
        ''' Скидка на весь чек суммой
        ''' </summary>
        Public discountSumOnCheque As Decimal
        Public goodsList As New List(Of chequeGood)
        Public payments As New List(Of chequePayment)
    End Class

End Namespace
