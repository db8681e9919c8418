Namespace RenviZo
Partial Public Class Main

    ''' <summary>
    ''' Driver holders (Main.Sale.vb) and the magnetic card reader types.
    ''' </summary>
    Partial Public Structure devices
        Public Structure modMagnitCardReader
            ''' <summary>
            ''' stendart is a reader that sends the card number as it is (setting none); keyboard is
            ''' a keyboard reader that wraps it in a prefix and a suffix.
            ''' </summary>
            Enum readerTypes
                stendart = CyvaZa.devices.magnitCardReader.types.none
                keyboard = CyvaZa.devices.magnitCardReader.types.keyboard
            End Enum
        End Structure
    End Structure

End Class
End Namespace
