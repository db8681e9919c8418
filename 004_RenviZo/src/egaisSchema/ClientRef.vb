Namespace RenviZo.egaisSchema

    ''' <summary>
    ''' Organisation of the first schema generation, ClientRef namespace. The members are the XML
    ''' element names.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ClientRef")>  _
    Public Class OrgInfo

        Private fullNameField As String

        Private iNNField As String

        Private kPPField As String

        Public Property FullName() As String
            Get
                Return Me.fullNameField
            End Get
            Set
                Me.fullNameField = value
            End Set
        End Property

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
    End Class

    ''' <summary>
    ''' Address in the ClientRef namespace; OrgAddressType1 is the ClientRef_v2 one. Only the
    ''' country, the region code and the free-text description are kept. Other address elements are
    ''' skipped on reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ClientRef")>  _
    Public Class OrgAddressType

        Private countryField As String

        Private regionCodeField As String

        Private descriptionField As String

        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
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

        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Party in the ClientRef_v2 namespace, used for consignees and clients. It holds one
    ''' organisation element, whose kind is told by the element name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ClientRef_v2")>  _
    Public Class OrgInfo_v2

        Private itemField As Object

        ''' <summary>
        ''' The organisation as a UL element (ULType). Other kinds of party are not read, and Item
        ''' then stays Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("UL", GetType(ULType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Party registered in Russia, ClientRef_v2 namespace; the shipper of waybills from version 2
    ''' on.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ClientRef_v2")>  _
    Public Class OrgInfoRus_v2

        Private itemField As Object

        ''' <summary>
        ''' A Russian legal entity, written as a UL element. Callers cast Item to ULType.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("UL", GetType(ULType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One client record of ReplyClient_v2: the organisation under OrgInfoV2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ClientRef_v2")>  _
    Public Class OrgInfoEx_v2

        Private orgInfoV2Field As OrgInfo_v2

        Public Property OrgInfoV2() As OrgInfo_v2
            Get
                Return Me.orgInfoV2Field
            End Get
            Set
                Me.orgInfoV2Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Legal entity in the ClientRef_v2 namespace, the UL element of OrgInfo_v2 and OrgInfoRus_v2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ClientRef_v2")>  _
    Public Class ULType

        Private fullNameField As String

        Private iNNField As String

        Private kPPField As String

        Public Property FullName() As String
            Get
                Return Me.fullNameField
            End Get
            Set
                Me.fullNameField = value
            End Set
        End Property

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
    End Class
End Namespace
