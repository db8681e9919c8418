Namespace RenviZo.tellavel.db.goodsAndCategories

    ''' <summary>
    ''' Тип товаров категории (goodsCategories.goods_type). Числа хранятся в базе, их менять нельзя.
    ''' </summary>
    Public Enum goodsTypes
        ''' <summary>Обычный товар, допускает наборы, комплекты и модификации</summary>
        singleOrBundle = 0
        ''' <summary>Весовой товар</summary>
        weight = 1
        ''' <summary>Услуга, без остатка</summary>
        service = 2
        ''' <summary>Составные части</summary>
        parts = 3
        ''' <summary>Алкогольная продукция</summary>
        alcohol = 4
        ''' <summary>Разливное пиво (бар-товар)</summary>
        pivoRazliv = 5
        ''' <summary>Крепкий алкоголь: при продаже ввод кода акцизной марки, продажа фиксируется в ЕГАИС</summary>
        strongAlcohol = 6
        ''' <summary>Подарочный сертификат</summary>
        certificates = 7
    End Enum

    ''' <summary>
    ''' Состав товара (goods.set_status)
    ''' </summary>
    Public Enum goodsSetStatuses
        ''' <summary>Обычный товар</summary>
        [single] = 0
        ''' <summary>Сборный товар (набор)</summary>
        [Set] = 1
        ''' <summary>Комплект, со скидкой на составляющие</summary>
        Bundle = 2
        ''' <summary>Товар с модификациями</summary>
        Assortiment = 3
    End Enum

    ''' <summary>
    ''' Тип маркируемой продукции категории (goodsCategories.is_marked, 0 - не маркируется)
    ''' </summary>
    Public Enum MarkedProductionTypes
        none = 0
        Tobacco = 1
        Tires = 2
        Fur = 3
        MedicinesAndBio = 4
        Photo = 5
        InflatorOfLiquid = 6
    End Enum

    ''' <summary>
    ''' Признак предмета расчета ФФД (тег 1212, goodsCategories.ffdGoodType). 0 - не задан.
    ''' </summary>
    Public Enum ffdGoodsTypes
        nonSet = 0
        simpleGood = 1
        payment = 10
    End Enum

End Namespace

Namespace RenviZo

    ''' <summary>
    ''' Те же типы товаров под именами карточки товара
    ''' </summary>
    Public Enum GoodTypes
        service = tellavel.db.goodsAndCategories.goodsTypes.service
        alcohol = tellavel.db.goodsAndCategories.goodsTypes.alcohol
        beer = tellavel.db.goodsAndCategories.goodsTypes.pivoRazliv
        ''' <summary>Тип 6, крепкий алкоголь (имя карточки товара)</summary>
        tobacco = tellavel.db.goodsAndCategories.goodsTypes.strongAlcohol
        certificate = tellavel.db.goodsAndCategories.goodsTypes.certificates
    End Enum

End Namespace
