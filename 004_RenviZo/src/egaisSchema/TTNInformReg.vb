Namespace RenviZo.egaisSchema

    ''' <summary>
    ''' Registration of a first-generation waybill (FORMBREGINFO): the waybill's registration id and
    ''' a form B registration id per position.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/TTNInformBReg")>  _
    Public Class WayBillInformBRegType

        ''' <summary>
        ''' Header and Content are independent properties, and nothing in this type checks that the
        ''' positions in Content belong to the waybill named in the header, so that pairing is left
        ''' to the code that reads the reply.
        ''' </summary>
        Private headerField As WayBillInformBRegTypeHeader

        ''' <summary>
        ''' When contentField is Nothing, the Content element is left out on writing, while an empty
        ''' array writes an empty Content element; a reply read without Content leaves this Nothing,
        ''' so check it before looping.
        ''' </summary>
        Private contentField() As InformBPositionType

        Public Property Header() As WayBillInformBRegTypeHeader
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
            End Set
        End Property

        ''' <summary>
        ''' Each array entry is written as a Position child inside a Content wrapper; with
        ''' IsNullable false, a Nothing entry is skipped instead of written as a nil element, so an
        ''' array of three with one Nothing reads back as two positions.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Position", IsNullable:=false)>  _
        Public Property Content() As InformBPositionType()
            Get
                Return Me.contentField
            End Get
            Set
                Me.contentField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Identity, WBNUMBER, WBDate and Shipper repeat the waybill, so a registration can be matched
    ''' to it. WBRegId is the registration id given to the waybill.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://fsrar.ru/WEGAIS/TTNInformBReg")>  _
    Public Class WayBillInformBRegTypeHeader

        Private identityField As String

        Private wBRegIdField As String

        Private wBNUMBERField As String

        ''' <summary>
        ''' Date is a value type, so a header read without WBDate keeps Date.MinValue instead of
        ''' Nothing, and a caller cannot tell a missing date from that value.
        ''' </summary>
        Private wBDateField As Date

        Private shipperField As OrgInfo

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set
                Me.identityField = value
            End Set
        End Property

        Public Property WBRegId() As String
            Get
                Return Me.wBRegIdField
            End Get
            Set
                Me.wBRegIdField = value
            End Set
        End Property

        Public Property WBNUMBER() As String
            Get
                Return Me.wBNUMBERField
            End Get
            Set
                Me.wBNUMBERField = value
            End Set
        End Property

        ''' <summary>
        ''' The date type writes only the day, so a value holding 15:30 reads back as 00:00 of the
        ''' same day; compare dates, not full timestamps, when matching a registration to its
        ''' waybill.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property WBDate() As Date
            Get
                Return Me.wBDateField
            End Get
            Set
                Me.wBDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Shipper is an OrgInfo here but an OrgInfoRus_v2 in the F2 header, so code that fills or
        ''' reads the shipper has to handle the two generations separately.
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
    ''' Pairs one position's Identity with the form B registration id given to it; both are strings
    ''' without a Specified flag, so a Nothing value simply leaves its element out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/TTNInformBReg")>  _
    Public Class InformBPositionType

        Private identityField As String

        Private informBRegIdField As String

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set
                Me.identityField = value
            End Set
        End Property

        ''' <summary>
        ''' The element name differs from InformF2RegId in InformF2PositionType, and the namespaces
        ''' differ too, so a first-generation reply cannot be read into the F2 classes, or the
        ''' reverse.
        ''' </summary>
        Public Property InformBRegId() As String
            Get
                Return Me.informBRegIdField
            End Get
            Set
                Me.informBRegIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Registration of a waybill of version 2 on (FORM2REGINFO): the waybill's registration id and
    ''' a form 2 registration id per position.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/TTNInformF2Reg")>  _
    Public Class WayBillInformF2RegType

        Private headerField As WayBillInformF2RegTypeHeader

        ''' <summary>
        ''' The same Nothing-versus-empty rule as the first-generation Content applies here: Nothing
        ''' omits the element, and an empty array writes an empty one.
        ''' </summary>
        Private contentField() As InformF2PositionType

        Public Property Header() As WayBillInformF2RegTypeHeader
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
            End Set
        End Property

        ''' <summary>
        ''' Items are named Position, as in the first generation; only the namespace of the
        ''' enclosing type tells the two kinds of position apart in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Position", IsNullable:=false)>  _
        Public Property Content() As InformF2PositionType()
            Get
                Return Me.contentField
            End Get
            Set
                Me.contentField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Shipper is an OrgInfoRus_v2; callers cast its Item to ULType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://fsrar.ru/WEGAIS/TTNInformF2Reg")>  _
    Public Class WayBillInformF2RegTypeHeader

        Private identityField As String

        Private wBRegIdField As String

        Private wBNUMBERField As String

        Private wBDateField As Date

        Private shipperField As OrgInfoRus_v2

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set
                Me.identityField = value
            End Set
        End Property

        Public Property WBRegId() As String
            Get
                Return Me.wBRegIdField
            End Get
            Set
                Me.wBRegIdField = value
            End Set
        End Property

        Public Property WBNUMBER() As String
            Get
                Return Me.wBNUMBERField
            End Get
            Set
                Me.wBNUMBERField = value
            End Set
        End Property

        ''' <summary>
        ''' This is date-only like the first-generation WBDate, so the time part is lost on a round
        ''' trip and a missing element reads as Date.MinValue.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property WBDate() As Date
            Get
                Return Me.wBDateField
            End Get
            Set
                Me.wBDateField = value
            End Set
        End Property

        Public Property Shipper() As OrgInfoRus_v2
            Get
                Return Me.shipperField
            End Get
            Set
                Me.shipperField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs one position's Identity with the form 2 registration id given to it; a Nothing value
    ''' omits the element instead of writing it empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/TTNInformF2Reg")>  _
    Public Class InformF2PositionType

        Private identityField As String

        Private informF2RegIdField As String

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set
                Me.identityField = value
            End Set
        End Property

        ''' <summary>
        ''' The element is named InformF2RegId, while InformF2TypeItem in ProductRef uses F2RegId
        ''' for a form 2 id, so the two cannot be read into each other.
        ''' </summary>
        Public Property InformF2RegId() As String
            Get
                Return Me.informF2RegIdField
            End Get
            Set
                Me.informF2RegIdField = value
            End Set
        End Property
    End Class
End Namespace
