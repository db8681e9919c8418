Namespace RenviZo.tellavel.devices.kkm

    ''' <summary>
    ''' Держит объект драйвера АТОЛ 10 (AddIn.Fptr10) на всю программу: Atol10.connect создаёт его один
    ''' раз, Atol10.disconnect освобождает.
    ''' </summary>
    Public Module kkmDrivers
        Public mainKkmDriver As Object
    End Module

End Namespace
