Namespace RenviZo.egaisSchema

    ''' <summary>
    ''' Waybill of the first schema generation, TTNSingle namespace, with PositionType positions
    ''' under Content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/TTNSingle")>  _
    Public Class WayBillType

        ''' <summary>
        ''' Identity sits on the waybill itself here, while the registration types keep it inside
        ''' their header; copying it into a registration means moving it between levels.
        ''' </summary>
        Private identityField As String

        Private headerField As WayBillTypeHeader

        ''' <summary>
        ''' A Nothing array leaves Content out of the document, and an empty array writes an empty
        ''' Content element; a document read without Content leaves this Nothing.
        ''' </summary>
        Private contentField() As PositionType

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set
                Me.identityField = value
            End Set
        End Property

        Public Property Header() As WayBillTypeHeader
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
            End Set
        End Property

        ''' <summary>
        ''' Positions are written as Position children of Content; with IsNullable false, Nothing
        ''' entries are dropped, so the count read back can be smaller than the array that was
        ''' written.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Position", IsNullable:=false)>  _
        Public Property Content() As PositionType()
            Get
                Return Me.contentField
            End Get
            Set
                Me.contentField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' As an anonymous type, the header has no XML type name of its own, so the class name never
    ''' appears in documents; the property names Header, NUMBER, Date and Shipper are what the XML
    ''' depends on.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://fsrar.ru/WEGAIS/TTNSingle")>  _
    Public Class WayBillTypeHeader

        Private nUMBERField As String

        ''' <summary>
        ''' A header read without a Date element keeps Date.MinValue. The property is bracketed only
        ''' because Date is a VB keyword, and the element is still named Date.
        ''' </summary>
        Private dateField As Date

        Private shipperField As OrgInfo

        Public Property NUMBER() As String
            Get
                Return Me.nUMBERField
            End Get
            Set
                Me.nUMBERField = value
            End Set
        End Property

        ''' <summary>
        ''' Date-only element; the time part is not written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property

        ''' <summary>
        ''' Shipper is the same OrgInfo type as the first-generation registration header's Shipper,
        ''' so one instance can be assigned to both.
        ''' </summary>
        Public Property Shipper() As OrgInfo
            Get
                Return Me.shipperField
            End Get
            Set
                Me.shipperField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Waybill position in the TTNSingle namespace. Quantity and Price have no Specified flag and
    ''' are always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/TTNSingle")>  _
    Public Class PositionType

        Private identityField As String

        ''' <summary>
        ''' Only this first-generation position uses ProductInfo; the v2 to v4 positions use
        ''' ProductInfo_v2. The two classes have the same members but are distinct types, so values
        ''' must be copied field by field between generations.
        ''' </summary>
        Private productField As ProductInfo

        Private quantityField As Decimal

        Private priceField As Decimal

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set
                Me.identityField = value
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
        ''' Unset quantities are written as 0, and the serializer accepts 0 or negative values
        ''' without complaint; any range check has to happen before writing.
        ''' </summary>
        Public Property Quantity() As Decimal
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property

        ''' <summary>
        ''' Decimals are written in invariant form, with a point as separator whatever the machine
        ''' culture, and the scale is kept, so 12.50 is written as 12.50, not 12.5.
        ''' </summary>
        Public Property Price() As Decimal
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' XML type PositionType in TTNSingle_v2; the product is a ProductInfo_v2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PositionType", [Namespace]:="http://fsrar.ru/WEGAIS/TTNSingle_v2")>  _
    Public Class PositionType4

        Private identityField As String

        ''' <summary>
        ''' ProductInfo_v2 is shared by the v2, v3 and v4 positions, so the same product instance
        ''' can be put into any of those three without conversion.
        ''' </summary>
        Private productField As ProductInfo_v2

        Private quantityField As Decimal

        Private priceField As Decimal

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set
                Me.identityField = value
            End Set
        End Property

        Public Property Product() As ProductInfo_v2
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
            End Set
        End Property

        Public Property Quantity() As Decimal
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property

        Public Property Price() As Decimal
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' XML type PositionType in TTNSingle_v3.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PositionType", [Namespace]:="http://fsrar.ru/WEGAIS/TTNSingle_v3")>  _
    Public Class PositionType6

        ''' <summary>
        ''' This class has the same members as PositionType4 and differs only in the namespace fixed
        ''' by its XmlType attribute; each namespace needs its own class because that attribute
        ''' binds one namespace per type.
        ''' </summary>
        Private identityField As String

        Private productField As ProductInfo_v2

        Private quantityField As Decimal

        Private priceField As Decimal

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set
                Me.identityField = value
            End Set
        End Property

        Public Property Product() As ProductInfo_v2
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
            End Set
        End Property

        Public Property Quantity() As Decimal
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property

        Public Property Price() As Decimal
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' XML type PositionType in TTNSingle_v4.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PositionType", [Namespace]:="http://fsrar.ru/WEGAIS/TTNSingle_v4")>  _
    Public Class PositionType_v4

        ''' <summary>
        ''' Like PositionType4 and PositionType6, except that it is bound to the v4 namespace;
        ''' choose the class that matches the waybill version being written, or the serializer emits
        ''' the wrong namespace.
        ''' </summary>
        Private identityField As String

        Private productField As ProductInfo_v2

        Private quantityField As Decimal

        Private priceField As Decimal

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set
                Me.identityField = value
            End Set
        End Property

        Public Property Product() As ProductInfo_v2
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
            End Set
        End Property

        Public Property Quantity() As Decimal
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property

        Public Property Price() As Decimal
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Waybill kind in TTNSingle_v2: an invoice from the shipper or a return to it. Member names
    ''' are the XML values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="WbType", [Namespace]:="http://fsrar.ru/WEGAIS/TTNSingle_v2")>  _
    Public Enum WbType1

        ''' <summary>
        ''' The serializer writes the member name as the element text, so renaming a member changes
        ''' what is written, and text matching no member makes reading fail with an
        ''' InvalidOperationException.
        ''' </summary>
        WBInvoiceFromMe

        ''' <summary>
        ''' The numeric values are never written. An unset WbType1 field holds 0, which is
        ''' WBInvoiceFromMe, so a return must be set explicitly.
        ''' </summary>
        WBReturnFromMe
    End Enum

    ''' <summary>
    ''' Waybill kind in TTNSingle_v3, also used by the v4 waybill header.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="WbType", [Namespace]:="http://fsrar.ru/WEGAIS/TTNSingle_v3")>  _
    Public Enum WbType2

        ''' <summary>
        ''' WbType2 repeats WbType1's members in the same order but is bound to the v3 namespace, so
        ''' a numeric cast maps each member to its namesake when moving a value into a v3 or v4
        ''' header.
        ''' </summary>
        WBInvoiceFromMe

        WBReturnFromMe
    End Enum
End Namespace
