Namespace RenviZo.entity.egais

''' <summary>
''' Состояние накладной ЕГАИС относительно базы и справок формы 2
''' </summary>
Public Enum waybillStatuses
    unknown
    [new]
    old
    moreOneDocumentInDb
    notFoundForm2
    foundMoreOneForm2
End Enum

''' <summary>
''' Решение по накладной. Числа совпадают с egaisTTN.is_Accepted.
''' </summary>
Public Enum waybillActeptStatuses
    unknown = -1
    reject = 0
    accept = 1
    sendedAct = 2
End Enum

End Namespace
