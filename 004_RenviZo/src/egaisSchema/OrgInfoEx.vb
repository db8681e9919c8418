' Holds one organization's registration record as a plain XML-serializable data class.
' XmlSerializer maps each public property to a child element of the same name in the
' client-reference XML namespace, and each accessor reads or writes its private backing field with
' no checks or conversion. Callers fill it through the properties or receive it from
' deserialization, and nothing here validates identifiers or decides which fields must be present.
' Address data can come either as a single address element or as an addresslist wrapper of address
' items, both typed OrgAddressType.
Namespace RenviZo.egaisSchema

    ''' <summary>
    ''' The XmlType attribute fixes the XML namespace for this type, so elements in any other
    ''' namespace URI will not bind to it. DebuggerStepThrough makes the debugger step over these
    ''' accessors instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ClientRef")>  _
    Public Class OrgInfoEx

        Private identityField As String

        Private clientRegIdField As String

        Private fullNameField As String

        Private shortNameField As String

        Private iNNField As String

        Private kPPField As String

        Private uNPField As String

        Private rNNField As String

        Private addressField As OrgAddressType

        Private addresslistField() As OrgAddressType

        Private stateField As String

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set
                Me.identityField = value
            End Set
        End Property

        Public Property ClientRegId() As String
            Get
                Return Me.clientRegIdField
            End Get
            Set
                Me.clientRegIdField = value
            End Set
        End Property

        Public Property FullName() As String
            Get
                Return Me.fullNameField
            End Get
            Set
                Me.fullNameField = value
            End Set
        End Property

        Public Property ShortName() As String
            Get
                Return Me.shortNameField
            End Get
            Set
                Me.shortNameField = value
            End Set
        End Property

        ''' <summary>
        ''' IsNullable makes a Nothing value serialize as an empty element marked xsi:nil instead of
        ''' being left out. UNP, RNN and State behave the same way, while the other string
        ''' properties are simply omitted when Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property INN() As String
            Get
                Return Me.iNNField
            End Get
            Set
                Me.iNNField = value
            End Set
        End Property

        Public Property KPP() As String
            Get
                Return Me.kPPField
            End Get
            Set
                Me.kPPField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property UNP() As String
            Get
                Return Me.uNPField
            End Get
            Set
                Me.uNPField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property RNN() As String
            Get
                Return Me.rNNField
            End Get
            Set
                Me.rNNField = value
            End Set
        End Property

        Public Property address() As OrgAddressType
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as an addresslist wrapper with one address child per array entry, in array
        ''' order. Nothing entries are skipped because IsNullable is false, and a Nothing array
        ''' leaves the wrapper out entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("address", IsNullable:=false)>  _
        Public Property addresslist() As OrgAddressType()
            Get
                Return Me.addresslistField
            End Get
            Set
                Me.addresslistField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
    End Class
End Namespace
