Namespace RenviZo.egaisSchema

    ''' <summary>
    ''' Root of every EGAIS document, element Documents in WB_DOC_SINGLE_01. Owner names the sender
    ''' by FSRAR_ID and Document holds exactly one document of the kinds listed on DocBody.Item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://fsrar.ru/WEGAIS/WB_DOC_SINGLE_01"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://fsrar.ru/WEGAIS/WB_DOC_SINGLE_01", IsNullable:=false)>  _
    Public Class Documents

        Private ownerField As SenderInfo

        Private documentField As DocBody

        Public Property Owner() As SenderInfo
            Get
                Return Me.ownerField
            End Get
            Set
                Me.ownerField = value
            End Set
        End Property

        Public Property Document() As DocBody
            Get
                Return Me.documentField
            End Get
            Set
                Me.documentField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/WB_DOC_SINGLE_01")>  _
    Public Class SenderInfo

        Private fSRAR_IDField As String

        Public Property FSRAR_ID() As String
            Get
                Return Me.fSRAR_IDField
            End Get
            Set
                Me.fSRAR_IDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Body of Documents: one document element out of a choice.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/WB_DOC_SINGLE_01")>  _
    Public Class DocBody

        Private itemField As Object

        Private itemElementNameField As ItemChoiceType

        ''' <summary>
        ''' The document itself, written as an element of WB_DOC_SINGLE_01 named by ItemElementName.
        ''' Its children take the namespace of the item's own type, for example TTNSingle_v3 for
        ''' WayBill_v3. On reading, Item holds the object of the type listed for the element found.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("QueryNATTN", GetType(QueryParameters))>  _
        <System.Xml.Serialization.XmlElementAttribute("TTNInformBReg", GetType(WayBillInformBRegType))>  _
        <System.Xml.Serialization.XmlElementAttribute("TTNInformF2Reg", GetType(WayBillInformF2RegType))>  _
        <System.Xml.Serialization.XmlElementAttribute("Ticket", GetType(TicketType))>  _
        <System.Xml.Serialization.XmlElementAttribute("WayBill", GetType(WayBillType))>  _
        <System.Xml.Serialization.XmlElementAttribute("WayBillAct", GetType(WayBillActType))>  _
        <System.Xml.Serialization.XmlElementAttribute("WayBillAct_v2", GetType(WayBillActType_v2))>  _
        <System.Xml.Serialization.XmlElementAttribute("WayBillAct_v3", GetType(WayBillActType_v3))>  _
        <System.Xml.Serialization.XmlElementAttribute("WayBillAct_v4", GetType(WayBillActType_v4))>  _
        <System.Xml.Serialization.XmlElementAttribute("WayBill_v2", GetType(WayBillType_v2))>  _
        <System.Xml.Serialization.XmlElementAttribute("WayBill_v3", GetType(WayBillType_v3))>  _
        <System.Xml.Serialization.XmlElementAttribute("WayBill_v4", GetType(WayBillType_v4))>  _
        <System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property

        ''' <summary>
        ''' Says which element Item is written as and was read from. It must fit the type of Item,
        ''' or XmlSerializer refuses to write the document.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                Return Me.itemElementNameField
            End Get
            Set
                Me.itemElementNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Element names of DocBody.Item. Each member name is the element's local name, so renaming one
    ''' changes the element written and read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(IncludeInSchema:=false, [Namespace]:="http://fsrar.ru/WEGAIS/WB_DOC_SINGLE_01")>  _
    Public Enum ItemChoiceType

        QueryNATTN

        TTNInformBReg

        TTNInformF2Reg

        Ticket

        WayBill

        WayBillAct

        WayBillAct_v2

        WayBillAct_v3

        WayBillAct_v4

        WayBill_v2

        WayBill_v3

        WayBill_v4
    End Enum

    ''' <summary>
    ''' Name and value pairs of a query such as QueryNATTN, in the QueryParameters namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/QueryParameters")>  _
    Public Class QueryParameters

        Private parametersField() As Parameter

        ''' <summary>
        ''' Written as a Parameters wrapper with one Parameter element per item.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Parameter", IsNullable:=false)>  _
        Public Property Parameters() As Parameter()
            Get
                Return Me.parametersField
            End Get
            Set
                Me.parametersField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://fsrar.ru/WEGAIS/QueryParameters")>  _
    Public Class Parameter

        Private nameField As String

        Private valueField As String

        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property

        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
End Namespace
