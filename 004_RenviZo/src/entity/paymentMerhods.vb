Namespace RenviZo.entity

''' <summary>
''' Способ оплаты (sales_payments.method)
''' </summary>
Public Enum paymentMerhods
    cash = 0
    card = 1
    nonCash = 2
    bonus = 3
    ceritificate = 4
End Enum

''' <summary>
''' Система налогообложения. Числа - коды, которые хранит goodsCategories.taxSystem (-1 - не задана).
''' Вторая группа имен - те же значения под именами драйвера ККМ.
''' </summary>
Public Enum taxSystems_RU
    none = -1
    OSN = 0
    USN_dohod = 1
    USN_dohod_rashod = 2
    ENVD = 3
    ESN = 4
    PSN = 5

    noTaxSystem = none
    osno = OSN
    usnDefault = USN_dohod
    usnIncome = USN_dohod
    usnIncomeMinusExpense = USN_dohod_rashod
    Watent = PSN
End Enum

End Namespace
