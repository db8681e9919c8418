' Holds the application version, OS name, id and hardware text, starting with placeholder text.
Namespace RenviZo.entity.ns_system
Public Class softHardWareInformation

    Public tellavelMarketVersion As String = "5.0.0.0"
    Public osName As String = "Windows N\A"
    Public tellavelId As String = String.Empty
    Public hardwareInfo As String = "HW unknown"


End Class
End Namespace
