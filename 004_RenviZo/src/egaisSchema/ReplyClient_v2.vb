' Defines the reply that lists organizations and the v2 address type, both as XmlSerializer data
' classes whose properties only wrap private fields. ReplyClient_v2 holds an array of OrgInfoEx_v2
' entries. OrgAddressType1 gives the v2 address shape: country, index and region code, then finer
' location parts, all as strings. The two types sit in different XML namespaces, so a document
' must use the matching namespace on each element for deserialization to fill them.
Namespace RenviZo.egaisSchema

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyClient_v2")>  _
    Public Class ReplyClient_v2

        Private clientsField() As OrgInfoEx_v2

        ''' <summary>
        ''' Written as a Clients wrapper holding one Client element per entry. Nothing entries are
        ''' dropped because IsNullable is false. A document with no wrapper leaves the array as
        ''' Nothing rather than empty, so callers should check before looping.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Client", IsNullable:=false)>  _
        Public Property Clients() As OrgInfoEx_v2()
            Get
                Return Me.clientsField
            End Get
            Set
                Me.clientsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' TypeName keeps the XML type name OrgAddressType while the .NET class uses another name. This
    ''' is needed because a class named OrgAddressType already exists in this .NET namespace and is
    ''' used by OrgInfoEx. On the wire, the two types are told apart by their XML namespaces.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="OrgAddressType", [Namespace]:="http://fsrar.ru/WEGAIS/ClientRef_v2")>  _
    Public Class OrgAddressType1

        ''' <summary>
        ''' Every address part is a plain string with no length or format check. Values such as the
        ''' postal index or region code are carried exactly as they were read or assigned.
        ''' </summary>
        Private countryField As String

        Private indexField As String

        Private regionCodeField As String

        Private areaField As String

        Private cityField As String

        Private placeField As String

        Private streetField As String

        Private houseField As String

        Private buildingField As String

        Private literField As String

        Private descriptionField As String

        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property

        Public Property Index() As String
            Get
                Return Me.indexField
            End Get
            Set
                Me.indexField = value
            End Set
        End Property

        Public Property RegionCode() As String
            Get
                Return Me.regionCodeField
            End Get
            Set
                Me.regionCodeField = value
            End Set
        End Property

        Public Property area() As String
            Get
                Return Me.areaField
            End Get
            Set
                Me.areaField = value
            End Set
        End Property

        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property

        Public Property place() As String
            Get
                Return Me.placeField
            End Get
            Set
                Me.placeField = value
            End Set
        End Property

        Public Property street() As String
            Get
                Return Me.streetField
            End Get
            Set
                Me.streetField = value
            End Set
        End Property

        Public Property house() As String
            Get
                Return Me.houseField
            End Get
            Set
                Me.houseField = value
            End Set
        End Property

        Public Property building() As String
            Get
                Return Me.buildingField
            End Get
            Set
                Me.buildingField = value
            End Set
        End Property

        Public Property liter() As String
            Get
                Return Me.literField
            End Get
            Set
                Me.literField = value
            End Set
        End Property

        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class
End Namespace
