' Describes one reply record about a registered shipment form as an XmlSerializer data class. It
' holds the form identifier, the waybill number and date, the shipper and consignee organizations,
' the product, its quantity, an optional excise rate and marking data. Optional value-type
' elements follow the serializer's Specified pattern: a companion Boolean decides whether the
' element is written, and the serializer sets that Boolean when it reads the element.
Namespace RenviZo.egaisSchema

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyFormB")>  _
    Public Class ReplyFormB

        Private informBRegIdField As String

        Private tTNNumberField As String

        Private tTNDateField As Date

        Private shipperField As OrgInfo

        Private consigneeField As OrgInfo

        Private shippingDateField As Date

        Private shippingDateFieldSpecified As Boolean

        Private productField As ProductInfo

        Private quantityField As Decimal

        Private exciseRateField As Decimal

        Private exciseRateFieldSpecified As Boolean

        Private markInfoField As MarkInfoType

        Public Property InformBRegId() As String
            Get
                Return Me.informBRegIdField
            End Get
            Set
                Me.informBRegIdField = value
            End Set
        End Property

        Public Property TTNNumber() As String
            Get
                Return Me.tTNNumberField
            End Get
            Set
                Me.tTNNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType date writes only the calendar part, as yyyy-MM-dd, and drops any time of day.
        ''' TTNDate has no companion flag, so it is always written, as 0001-01-01 when unset.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property TTNDate() As Date
            Get
                Return Me.tTNDateField
            End Get
            Set
                Me.tTNDateField = value
            End Set
        End Property

        Public Property Shipper() As OrgInfo
            Get
                Return Me.shipperField
            End Get
            Set
                Me.shipperField = value
            End Set
        End Property

        Public Property Consignee() As OrgInfo
            Get
                Return Me.consigneeField
            End Get
            Set
                Me.consigneeField = value
            End Set
        End Property

        ''' <summary>
        ''' Emitted only when ShippingDateSpecified is True. Assigning this property does not set
        ''' that flag, so a caller who sets a date but not the flag gets no ShippingDate element in
        ''' the output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ShippingDate() As Date
            Get
                Return Me.shippingDateField
            End Get
            Set
                Me.shippingDateField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer sets it True on
        ''' deserialization when a ShippingDate element is present, so readers should test it before
        ''' trusting ShippingDate.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ShippingDateSpecified() As Boolean
            Get
                Return Me.shippingDateFieldSpecified
            End Get
            Set
                Me.shippingDateFieldSpecified = value
            End Set
        End Property

        Public Property Product() As ProductInfo
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
            End Set
        End Property

        ''' <summary>
        ''' Decimal is a value type with no Specified companion, so a Quantity element is always
        ''' written, as 0 when never assigned.
        ''' </summary>
        Public Property Quantity() As Decimal
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property

        Public Property ExciseRate() As Decimal
            Get
                Return Me.exciseRateField
            End Get
            Set
                Me.exciseRateField = value
            End Set
        End Property

        ''' <summary>
        ''' Works the same way for ExciseRate. With the flag False, the rate is left out of the
        ''' output even if it is nonzero. On input, a missing rate leaves the value 0 and the flag
        ''' False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ExciseRateSpecified() As Boolean
            Get
                Return Me.exciseRateFieldSpecified
            End Get
            Set
                Me.exciseRateFieldSpecified = value
            End Set
        End Property

        Public Property MarkInfo() As MarkInfoType
            Get
                Return Me.markInfoField
            End Get
            Set
                Me.markInfoField = value
            End Set
        End Property
    End Class
End Namespace
