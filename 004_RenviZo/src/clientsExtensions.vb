Namespace RenviZo

''' <summary>
''' Номера доп. полей покупателя (CyvaZa.clients.extIsOn / extName, clients.ext1..ext3)
''' </summary>
Public Enum clientsExtensions
    ext1 = 1
    ext2 = 2
    ext3 = 3
End Enum

End Namespace
