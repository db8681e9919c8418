Namespace RenviZo.tellavel.db.goodsAndCategories

    ''' <summary>
    ''' Группы и категории товаров
    ''' </summary>
    Friend Structure groups

        ''' <summary>
        ''' Класс группы товаров
        ''' </summary>
        Class group

            ''' <summary>
            ''' Номер группы в базе
            ''' </summary>
            Property id As Integer

            ''' <summary>
            ''' Название группы
            ''' </summary>
            Property name As String

            ''' <summary>
            ''' Номер группы-родителя
            ''' </summary>
            Property parentId As Integer

            ''' <summary>
            ''' Тип вводимых в группу товаров
            ''' </summary>
            Property goodsType As goodsTypes = goodsTypes.singleOrBundle

            ''' <summary>
            ''' Единицы измерения для товаров группы 
            ''' </summary>
            Property units As String

            ''' <summary>
            ''' Количество знаков после запятой при вводе количества товара в накладную
            ''' </summary>
            Property digits As Integer = 0

            ''' <summary>
            ''' Максимальная скидка на товар в %
            ''' </summary>
            Property maxDiscount As Decimal = 100

            ''' <summary>
            ''' Удалена ли группа, или нет
            ''' </summary>
            Property isDeleted As Boolean = False

            ''' <summary>
            ''' Нужно ли вводить коменнтарий
            ''' </summary>
            Property needComment As Boolean = False


            ''' <summary>
            ''' Тип маркируемого товара
            ''' </summary>
            Property markedType As MarkedProductionTypes = MarkedProductionTypes.none

            ''' <summary>
            ''' Тип НДС
            ''' </summary>
            Property taxNumber As Integer = 1

            ''' <summary>
            ''' Номер раздела
            ''' </summary>
            Property section As Integer = 1

            Property taxSystem As Integer = -1

            ''' <summary>
            ''' Тип товара ФФД
            ''' </summary>
            Property ffdGoodType As ffdGoodsTypes = ffdGoodsTypes.nonSet

            ''' <summary>
            ''' Свободная цена
            ''' </summary>
            Property isFreePrice As Boolean = False

            ''' <summary>
            ''' Ставка НДС
            ''' </summary>
            Property ndsValue As Decimal = -1

            ''' <summary>
            ''' Уникальный идентификатор
            ''' </summary>
            Property uid As String

            Property is_ukr_excise As Boolean

            Property ukr_uktzed As String

        End Class

        ''' <summary>
        ''' Получает список действующих групп
        ''' </summary>
        Public Shared Function getGroupsList() As List(Of group)
            ' Every row of GoodsCategories is returned, deleted groups included, because the query
            ' has no WHERE clause. Callers tell deleted groups apart by isDeleted.
            Dim ret As New List(Of group)

            Dim dt As DataTable = SQL.SQLSelect("SELECT " & _
                                                       "id as id, " & _
                                                       "name as name, " & _
                                                       "id_parent, " & _
                                                       "goods_type, " & _
                                                       "units, " & _
                                                       "digits, " & _
                                                       "max_discount, " & _
                                                       "needComment, " & _
                                                       "taxType, " & _
                                                       "nonFiscal, " & _
                                                       "sectionNumber, " & _
                                                       "is_freePrice, " & _
                                                       "nds, " & _
                                                       "taxSystem, " & _
                                                       "ffdGoodType, " & _
                                                       "is_deleted, " & _
                                                       "uid, " & _
                                                       "is_marked, " & _
                                                       "is_ukr_excise, " & _
                                                       "ukr_uktzed " & _
                                                       "FROM GoodsCategories ").Tables(0)

            For Each r As DataRow In dt.Rows

                Dim _group As New group

                ' The numeric columns are converted with CInt, CDec or implicit conversion. A NULL
                ' in any of them throws, and that one row aborts the whole load.
                _group.id = r("id")
                ' ToString on a NULL text column gives an empty string, so name, units, uid and
                ' ukr_uktzed are never Nothing after loading.
                _group.name = r("name").ToString
                _group.parentId = r("id_parent")
                ' The stored integer is cast to the enum without a range check. A value that is
                ' not a defined member is kept as it is.
                _group.goodsType = CInt(r("goods_type"))
                _group.units = r("units").ToString
                _group.digits = r("digits")
                _group.maxDiscount = CDec(r("max_discount"))
                ' Flags are stored as integers and only the value 1 reads as True. Any other
                ' value, such as 2 or -1, reads as False.
                _group.needComment = CInt(r("needComment")) = 1
                _group.taxNumber = CInt(r("taxType"))
                _group.section = CInt(r("sectionNumber"))
                _group.isFreePrice = CInt(r("is_freePrice")) = 1
                _group.ndsValue = CDec(r("nds"))
                _group.taxSystem = CInt(r("taxSystem"))
                ' As with goods_type, any stored integer is accepted here.
                _group.ffdGoodType = CInt(r("ffdGoodType"))
                _group.isDeleted = CInt(r("is_deleted")) = 1
                _group.uid = r("uid").ToString
                ' is_marked holds the marking type as an integer, not a 0/1 flag. It is cast
                ' straight to MarkedProductionTypes.
                _group.markedType = CInt(r("is_marked"))
                _group.is_ukr_excise = CInt(r("is_ukr_excise")) = 1
                _group.ukr_uktzed = r("ukr_uktzed").ToString

                ret.Add(_group)

            Next


            ' There is no ORDER BY, so the list keeps whatever order the database returns.
            Return ret
        End Function

    End Structure

End Namespace
