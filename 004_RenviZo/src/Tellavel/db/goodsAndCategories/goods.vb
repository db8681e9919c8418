' Loads every product, with its modifications and composite-part links, from three queries in one
' database round trip. It turns the rows into good objects and fills in derived stock and bundle
' prices for composite goods. addWithParts orders composite goods so that nested composites are
' computed before the goods that contain them. The result replaces the shared cache.
Imports RenviZo.tellavel.db.goodsAndCategories
Imports System.Linq

Namespace RenviZo.tellavel.db.goodsAndCategories
Partial Structure goods
#Region "cahce"
    ''' <summary>
    ''' Shared by all callers and stays Nothing until the first load succeeds; a failed load leaves
    ''' the previous value in place.
    ''' </summary>
    Private Shared cachedGoods As List(Of good) = Nothing
    ''' <summary>
    ''' загрузка списка товаров
    ''' </summary>
    ''' <param name="reloadFromDb">обновить кеш из БД?</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getGoodsList(Optional reloadFromDb As Boolean = False) As IEnumerable(Of good)
        ' Any exception, such as a row value that cannot be converted, ends in the Catch block.
        ' That block shows an error and returns an empty list without touching the cache.
        Try
            ' The stopwatch only measures each stage for Debug output and is restarted between
            ' stages.
            Dim stW As New Stopwatch
            stW.Start()
            Dim res As New List(Of good)
            Dim modif As New List(Of modification)
            Dim setItems As New List(Of GoodInSet)
            Dim bundleItems As New List(Of goodInBundle)
            ' The three SELECTs run as one batch, so the DataSet holds three tables in statement
            ' order: goods, modifications, then set/bundle lines.
            Dim dt As DataSet = SQLSelect("SELECT id as id, name, barcode, group_id, price, price1, price2, price3, price4, price5, priceC, stock, minimum_stock, ext1, ext2, ext3, ext4, ext5, comment, set_status, is_deleted, uid, minimum_price FROM goods; SELECT id as id, good_id, name, stock, is_deleted FROM goods_modifications; SELECT id as id, parent_id, good_id, count, discount, is_deleted FROM good_sets")
            Debug.WriteLine("Запрос выполнен за " & stW.Elapsed.TotalSeconds.ToString("N4"))
            stW.Restart()
            Dim goods As DataTable = dt.Tables(0)
            Dim modifications As DataTable = dt.Tables(1)
            Dim sets As DataTable = dt.Tables(2)
            ' Modifications are collected first so that each good can filter them by parentId when
            ' it is built below.
            For Each m As DataRow In modifications.Rows
                ' A row counts as deleted only when is_deleted equals 1; any other value means
                ' active.
                modif.Add(New modification With {.id = m("id"), _
                                                 .parentId = m("good_id"), _
                                                 .isDeleted = CInt(m("is_deleted")) = 1, _
                                                 .name = m("name").ToString(), _
                                                 .stock = m("stock")})
            Next
            Debug.WriteLine("Заполнены ассортименты " & stW.Elapsed.TotalSeconds.ToString("N4"))
            stW.Restart()
            ' Each good_sets row becomes both a set line and a bundle line. Which list a good
            ' actually uses is decided later by its set_status.
            For Each s As DataRow In sets.Rows
                setItems.Add(New GoodInSet With {
                    .Id = s("id"), _
                    .goodId = s("good_id"), _
                    .parentId = s("parent_id"), _
                    .isDeleted = CInt(s("is_deleted")) = 1, _
                    .quantity = s("count")
                })
                bundleItems.Add(New goodInBundle With {
                    .Id = s("id"), _
                    .goodId = s("good_id"), _
                    .parentId = s("parent_id"), _
                    .isDeleted = CInt(s("is_deleted")) = 1, _
                    .quantity = s("count"), _
                    .discount = s("discount")
                })
            Next
            Debug.WriteLine("Заполнены наборы\комплекты " & stW.Elapsed.TotalSeconds.ToString("N4"))
            stW.Restart()
            ' Composite lists are attached only when set_status matches; every other good gets an
            ' empty list.
            For Each row As DataRow In goods.Rows
                Dim goodId As Integer = row("id")
                Dim setStatus As goodsSetStatuses = CType(row("set_status"), goodsSetStatuses)
                If goodId = 32995 Then Console.WriteLine("")
                ' The Where filters are deferred LINQ queries over modif, setItems and
                ' bundleItems. They are evaluated each time the list is enumerated, not copied
                ' here.
                res.Add(New good With {.id = goodId, _
                                       .name = row("name").ToString, _
                                       .barcode = row("barcode").ToString(), _
                                       .groupId = CInt(row("group_id")), _
                                       .price = CDec(row("price")), _
                                       .extPrices = New Dictionary(Of Integer, Decimal) From {{1, CDec(row("price1"))}, _
                                                                                              {2, CDec(row("price2"))}, _
                                                                                              {3, CDec(row("price3"))}, _
                                                                                              {4, CDec(row("price4"))}, _
                                                                                              {5, CDec(row("price5"))}}, _
                                       .extFields = New Dictionary(Of Integer, String) From {{1, row("ext1").ToString()}, _
                                                                                              {2, row("ext2").ToString()}, _
                                                                                              {3, row("ext3").ToString()}, _
                                                                                              {4, row("ext4").ToString()}, _
                                                                                              {5, row("ext5").ToString()}}, _
                                       .priceCurrency = CDec(row("priceC")), _
                                       .description = row("comment").ToString(), _
                                       .isDeleted = CInt(row("is_deleted")) = 1, _
                                       .minPrice = CDec(row("minimum_price")), _
                                       .minStock = CDec(row("minimum_stock")), _
                                       .setStauts = setStatus, _
                                       .stock = CDec(row("stock")), _
                                       .uid = row("uid").ToString(), _
                                       .modificationsList = If(setStatus = goodsSetStatuses.Assortiment, modif.Where(Function(x) x.parentId = goodId), New List(Of modification)), _
                                       .goodsInBundleList = If(setStatus = goodsSetStatuses.Bundle, bundleItems.Where(Function(x) x.parentId = goodId), New List(Of goodInBundle)), _
                                       .goodsInSetList = If(setStatus = goodsSetStatuses.Set, setItems.Where(Function(x) x.parentId = goodId), New List(Of GoodInSet))})
            Next
            Debug.WriteLine("Заполнены товары " & stW.Elapsed.TotalSeconds.ToString("N4"))
            stW.Restart()
            ' The ordered list is built before the loop; because good is a class, changes to g also
            ' change the same object in res. Composite parts are placed before the goods that
            ' contain them, so a part that is itself composite gives its computed stock.
            Dim ordered As New List(Of good)
            ' Prevents a good from being added twice when several composites share it, and stops
            ' recursion that comes back to a good already being visited.
            Dim visited As New HashSet(Of good)
            ' Only non-single goods start a walk, because single goods keep their stored stock and
            ' price.
            For Each c As good In res.Where(Function(x) x.setStauts <> goodsSetStatuses.single).ToList
                addWithParts(c, res, visited, ordered)
            Next
            For Each g As good In ordered
                Dim tmpStock As Decimal = 0
                ' The computed value overwrites the stored stock column for every composite good.
                ' A status with no matching case gets stock 0.
                Select Case g.setStauts
                    Case goodsSetStatuses.Assortiment
                        ' Sums active modifications only, e.g. active stocks 3 and 5 plus a
                        ' deleted 2 give 8.
                        tmpStock = g.modificationsList.Where(Function(x) Not x.isDeleted).Sum(Function(x) x.stock)
                    Case goodsSetStatuses.Set
                        ' Lines with quantity 0 are dropped so the division below cannot divide by
                        ' zero. Lines pointing to a good that was not loaded are dropped so the
                        ' lookup finds a match.
                        Dim goodsInSET As List(Of GoodInSet) = g.goodsInSetList.Where(Function(x) Not x.isDeleted AndAlso x.quantity <> 0 AndAlso res.Any(Function(y) y.id = x.goodId)).ToList
                        If goodsInSET.Any Then
                            ' A set can be assembled only as many times as its scarcest part
                            ' allows. For example, part A with stock 10 and quantity 2 gives 5,
                            ' part B with stock 3 and quantity 1 gives 3, so the stock is 3. The
                            ' result is not rounded, so stock 7 with quantity 2 gives 3.5.
                            tmpStock = goodsInSET.Min(Function(x) res.SingleOrDefault(Function(z) z.id = x.goodId).stock / x.quantity)
                        End If
                    Case goodsSetStatuses.Bundle
                        ' Same filtering as for sets, applied to bundle lines.
                        Dim goodsinbundle As List(Of goodInBundle) = g.goodsInBundleList.Where(Function(x) Not x.isDeleted AndAlso x.quantity <> 0 AndAlso res.Any(Function(y) y.id = x.goodId)).ToList
                        If goodsinbundle.Any Then
                            ' Bundle stock uses the same minimum-over-parts rule as sets.
                            tmpStock = goodsinbundle.Min(Function(x) res.Single(Function(z) z.id = x.goodId).stock / x.quantity)
                        End If
                        ' Price is the sum of the discounted part prices. A part priced 200 with
                        ' discount 10 and quantity 2 adds 200*90/100*2 = 360. With no valid lines
                        ' the sum is 0, so the bundle price becomes 0.
                        g.price = goodsinbundle.Sum(Function(x) res.Single(Function(z) z.id = x.goodId).price * (100 - x.discount) / 100 * x.quantity)
                End Select
                ' Because good is a class, this assignment changes the same object held in res,
                ' and later composites that use this good as a part read the new stock.
                g.stock = tmpStock
            Next
            Debug.WriteLine("Заполнено кол-во и цены составных товаров за " & stW.Elapsed.TotalSeconds.ToString("N4"))
            stW.Stop()
            Debug.WriteLine("Всего товаров: " & res.Count)
            Nlogger.Debug("Список товаров загружен")
            ' The cache is replaced only after all derived values are set.
            cachedGoods = res
            Return res
        Catch ex As Exception
            ' The final True argument is passed through to the error form; the method then returns
            ' an empty list instead of propagating the exception.
            frm_errorMsg.error("Ошибка получения списка товаров", ex, True)
            Return New List(Of good)
        End Try

    End Function

    ''' <summary>
    ''' Depth-first walk that adds a composite good to ordered only after every composite part it
    ''' refers to has been added. This gives a bottom-up order for the stock and price pass.
    ''' </summary>
    Private Shared Sub addWithParts(g As good, res As List(Of good), visited As HashSet(Of good), ordered As List(Of good))
        ' HashSet.Add returns False for a good already seen, so each good is processed once.
        If Not visited.Add(g) Then Return
        ' Both set and bundle part ids are gathered. Only one of the two lists is non-empty for a
        ' given status, because the other was left empty when the good was built.
        Dim partIds As List(Of Integer) = g.goodsInSetList.Select(Function(x) x.goodId).Concat(g.goodsInBundleList.Select(Function(x) x.goodId)).ToList
        ' Single parts are skipped because their stock and price come straight from the database.
        For Each p As good In res.Where(Function(y) y.setStauts <> goodsSetStatuses.single AndAlso partIds.Contains(y.id)).ToList
            addWithParts(p, res, visited, ordered)
        Next
        ' Added after the recursion, so parts always come before the goods that contain them.
        ordered.Add(g)
    End Sub

#End Region

#Region "Classes"

    ''' <summary>
    ''' One variant of an assortment good. Its stock feeds the parent's summed stock.
    ''' </summary>
    Public Class modification
        Public Property id As Integer
        ''' <summary>
        ''' Id of the assortment good this variant belongs to.
        ''' </summary>
        Public Property parentId As Integer
        Public Property name As String
        Public Property stock As Decimal
        ''' <summary>
        ''' Deleted variants stay in the list but are excluded from the stock sum.
        ''' </summary>
        Public Property isDeleted As Boolean = False

        Public Function save() As Boolean
            Return False
        End Function
    End Class

    ''' <summary>
    ''' A bundle line is a set line plus a percentage discount applied to the part's price.
    ''' </summary>
    Public Class goodInBundle
        Inherits GoodInSet
        ''' <summary>
        ''' Percent, used as (100 - discount) / 100 in the bundle price.
        ''' </summary>
        Public Property discount As Decimal
    End Class
    Public Class GoodInSet
        Public Property Id As Integer
        ''' <summary>
        ''' Id of the composite good that contains this line.
        ''' </summary>
        Public Property parentId As Integer
        ''' <summary>
        ''' Id of the part good. It is matched against good.id when stock and price are looked up.
        ''' </summary>
        Public Property goodId As Integer
        ''' <summary>
        ''' Units of the part per composite unit. Lines with 0 are ignored in calculations.
        ''' </summary>
        Public Property quantity As Decimal
        Public Property isDeleted As Boolean = False
    End Class
    ''' <summary>
    ''' Product record; for composite goods, stock and price are overwritten with computed values
    ''' after loading.
    ''' </summary>
    Public Class good
        Public Property id As Integer
        Public Property name As String
        Public Property groupId As Integer
        Public Property barcode As String
        Public Property price As Decimal
        Public Property priceCurrency As Decimal
        ''' <summary>
        ''' Keys 1 to 5 mirror the price1 to price5 columns and default to 0.
        ''' </summary>
        Public Property extPrices As Dictionary(Of Integer, Decimal) = New Dictionary(Of Integer, Decimal) From {{1, 0.0D}, _
                                                                                                                  {2, 0.0D}, _
                                                                                                                  {3, 0.0D}, _
                                                                                                                  {4, 0.0D}, _
                                                                                                                  {5, 0.0D}}
        ''' <summary>
        ''' Keys 1 to 5 mirror the ext1 to ext5 columns and default to empty text.
        ''' </summary>
        Public Property extFields As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String) From _
                                                                                                                {{1, ""}, _
                                                                                                                  {2, ""}, _
                                                                                                                  {3, ""}, _
                                                                                                                  {4, ""}, _
                                                                                                                  {5, ""}}
        Public Property stock As Decimal
        Public Property minStock As Decimal
        Public Property description As String
        Public Property uid As String
        Public Property isDeleted As Boolean = False
        ''' <summary>
        ''' Decides which, if any, of the three lists below is filled and how stock is computed.
        ''' </summary>
        Public Property setStauts As goodsSetStatuses = goodsSetStatuses.single
        Public Property minPrice As Decimal
        ''' <summary>
        ''' The three lists default to empty, so code can enumerate them without a null check.
        ''' </summary>
        Public Property modificationsList As IEnumerable(Of modification) = New List(Of modification)
        Public Property goodsInSetList As IEnumerable(Of GoodInSet) = New List(Of GoodInSet)
        Public Property goodsInBundleList As IEnumerable(Of goodInBundle) = New List(Of goodInBundle)
    End Class
#End Region

End Structure
End Namespace
