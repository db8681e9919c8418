Namespace RenviZo.egaisSchema

    ''' <summary>
    ''' Product of the first schema generation, ProductRef namespace. Members are the XML element
    ''' names, in schema order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ProductRef")>  _
    Public Class ProductInfo

        Private fullNameField As String

        Private alcCodeField As String

        Private capacityField As Decimal

        Private capacityFieldSpecified As Boolean

        Private alcVolumeField As Decimal

        Private productVCodeField As String

        Public Property FullName() As String
            Get
                Return Me.fullNameField
            End Get
            Set
                Me.fullNameField = value
            End Set
        End Property

        Public Property AlcCode() As String
            Get
                Return Me.alcCodeField
            End Get
            Set
                Me.alcCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Bottle size in litres. Draught goods have none: then CapacitySpecified stays False and
        ''' Capacity reads 0, and Capacity is written only while the flag is True.
        ''' </summary>
        Public Property Capacity() As Decimal
            Get
                Return Me.capacityField
            End Get
            Set
                Me.capacityField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CapacitySpecified() As Boolean
            Get
                Return Me.capacityFieldSpecified
            End Get
            Set
                Me.capacityFieldSpecified = value
            End Set
        End Property

        Public Property AlcVolume() As Decimal
            Get
                Return Me.alcVolumeField
            End Get
            Set
                Me.alcVolumeField = value
            End Set
        End Property

        Public Property ProductVCode() As String
            Get
                Return Me.productVCodeField
            End Get
            Set
                Me.productVCodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Product in the ProductRef_v2 namespace, used by the waybill positions of versions 2 to 4.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ProductRef_v2")>  _
    Public Class ProductInfo_v2

        Private fullNameField As String

        Private alcCodeField As String

        Private capacityField As Decimal

        Private capacityFieldSpecified As Boolean

        Private alcVolumeField As Decimal

        Private productVCodeField As String

        Public Property FullName() As String
            Get
                Return Me.fullNameField
            End Get
            Set
                Me.fullNameField = value
            End Set
        End Property

        Public Property AlcCode() As String
            Get
                Return Me.alcCodeField
            End Get
            Set
                Me.alcCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Bottle size in litres. Draught goods have none: then CapacitySpecified stays False and
        ''' Capacity reads 0, and Capacity is written only while the flag is True.
        ''' </summary>
        Public Property Capacity() As Decimal
            Get
                Return Me.capacityField
            End Get
            Set
                Me.capacityField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CapacitySpecified() As Boolean
            Get
                Return Me.capacityFieldSpecified
            End Get
            Set
                Me.capacityFieldSpecified = value
            End Set
        End Property

        Public Property AlcVolume() As Decimal
            Get
                Return Me.alcVolumeField
            End Get
            Set
                Me.alcVolumeField = value
            End Set
        End Property

        Public Property ProductVCode() As String
            Get
                Return Me.productVCodeField
            End Get
            Set
                Me.productVCodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Mark information of a form B reply. Only the mark type is kept; the mark ranges are skipped
    ''' on reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ProductRef")>  _
    Public Class MarkInfoType

        Private typeField As String

        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Form 2 registration id of one waybill position, the InformF2Item element of InformF2Type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://fsrar.ru/WEGAIS/ProductRef_v2")>  _
    Public Class InformF2TypeItem

        Private f2RegIdField As String

        Public Property F2RegId() As String
            Get
                Return Me.f2RegIdField
            End Get
            Set
                Me.f2RegIdField = value
            End Set
        End Property
    End Class
End Namespace
