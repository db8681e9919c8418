Namespace RenviZo.egaisSchema

    ''' <summary>
    ''' Acceptance act of the first schema generation, ActTTNSingle namespace. It answers a WayBill
    ''' and names each changed position by its form B registration id.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ActTTNSingle")>  _
    Public Class WayBillActType

        ''' <summary>
        ''' Header is a plain reference. If it is Nothing, the Header element is left out of the
        ''' written act. An act read without a Header element leaves it Nothing, so readers have to
        ''' check it before using its fields.
        ''' </summary>
        Private headerField As WayBillActTypeHeader

        Private contentField() As PositionType1

        Public Property Header() As WayBillActTypeHeader
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
            End Set
        End Property

        ''' <summary>
        ''' Content is written as a Content element that wraps one Position element per array item.
        ''' Nothing leaves the wrapper out, and an empty array writes an empty wrapper. Because
        ''' IsNullable is False, a Nothing item inside the array is skipped, not written as a nil
        ''' Position.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Position", IsNullable:=false)>  _
        Public Property Content() As PositionType1()
            Get
                Return Me.contentField
            End Get
            Set
                Me.contentField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' IsAccept uses AcceptType, which has only Accepted and Rejected.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://fsrar.ru/WEGAIS/ActTTNSingle")>  _
    Public Class WayBillActTypeHeader

        ''' <summary>
        ''' IsAccept is an enum value type with no Specified companion, so it is written in every
        ''' act. XmlSerializer writes the member name, not its number.
        ''' </summary>
        Private isAcceptField As AcceptType

        ''' <summary>
        ''' ACTNUMBER, WBRegId and Note are strings. A Nothing value leaves its element out of the
        ''' XML, while an empty string still writes an empty element.
        ''' </summary>
        Private aCTNUMBERField As String

        ''' <summary>
        ''' Date is a value type, so ActDate is written even when it was never set: an unset header
        ''' carries Date's default value instead of omitting the element.
        ''' </summary>
        Private actDateField As Date

        Private wBRegIdField As String

        Private noteField As String

        Public Property IsAccept() As AcceptType
            Get
                Return Me.isAcceptField
            End Get
            Set
                Me.isAcceptField = value
            End Set
        End Property

        Public Property ACTNUMBER() As String
            Get
                Return Me.aCTNUMBERField
            End Get
            Set
                Me.aCTNUMBERField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType date: only the calendar date is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ActDate() As Date
            Get
                Return Me.actDateField
            End Get
            Set
                Me.actDateField = value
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

        Public Property Note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' XML type PositionType in ActTTNSingle: the received quantity of one waybill position.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PositionType", [Namespace]:="http://fsrar.ru/WEGAIS/ActTTNSingle")>  _
    Public Class PositionType1

        ''' <summary>
        ''' Identity and InformBRegId are not checked or formatted here; whatever text is set goes
        ''' into the Position element as it is.
        ''' </summary>
        Private identityField As String

        Private informBRegIdField As String

        Private realQuantityField As Decimal

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set
                Me.identityField = value
            End Set
        End Property

        Public Property InformBRegId() As String
            Get
                Return Me.informBRegIdField
            End Get
            Set
                Me.informBRegIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Decimal goes through XmlConvert, which ignores the current culture. A quantity of 1.5 is
        ''' written as 1.5 even where count.parseNumber reads user input with a comma separator.
        ''' RealQuantity is always written, as 0 when unset.
        ''' </summary>
        Public Property RealQuantity() As Decimal
            Get
                Return Me.realQuantityField
            End Get
            Set
                Me.realQuantityField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Acceptance act in ActTTNSingle_v2, with PositionType5 positions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ActTTNSingle_v2")>  _
    Public Class WayBillActType_v2

        ''' <summary>
        ''' Same layout as WayBillActType, but the ActTTNSingle_v2 namespace puts the Header and
        ''' Content elements in that namespace. For DocBody to write it, ItemElementName must be
        ''' WayBillAct_v2.
        ''' </summary>
        Private headerField As WayBillActType_v2Header

        Private contentField() As PositionType5

        Public Property Header() As WayBillActType_v2Header
            Get
                Return Me.headerField
            End Get
            Set
                Me.headerField = value
            End Set
        End Property

        ''' <summary>
        ''' The same array rules as the first-generation Content apply: Nothing omits the wrapper,
        ''' and Nothing items are skipped. The positions are PositionType5 objects, so PositionType1
        ''' positions of a first-generation act cannot be reused without copying them.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Position", IsNullable:=false)>  _
        Public Property Content() As PositionType5()
            Get
                Return Me.contentField
            End Get
            Set
                Me.contentField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Header of WayBillActType_v2. It has the same members as WayBillActTypeHeader, but lives in
    ''' the ActTTNSingle_v2 namespace and types IsAccept as AcceptType1. Being an anonymous type, it
    ''' is written without an xsi:type and only as the Header element of a v2 act.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://fsrar.ru/WEGAIS/ActTTNSingle_v2")>  _
    Public Class WayBillActType_v2Header

        ''' <summary>
        ''' AcceptType1 and AcceptType are separate enums. Copying IsAccept between the two header
        ''' kinds needs a conversion, and CType between enums goes by numeric value, not by member
        ''' name.
        ''' </summary>
        Private isAcceptField As AcceptType1

        Private aCTNUMBERField As String

        ''' <summary>
        ''' Like the first-generation header, this is a non-nullable Date, so an unset ActDate is
        ''' still written with the type's default value.
        ''' </summary>
        Private actDateField As Date

        Private wBRegIdField As String

        Private noteField As String

        Public Property IsAccept() As AcceptType1
            Get
                Return Me.isAcceptField
            End Get
            Set
                Me.isAcceptField = value
            End Set
        End Property

        Public Property ACTNUMBER() As String
            Get
                Return Me.aCTNUMBERField
            End Get
            Set
                Me.aCTNUMBERField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType date: only the calendar date is written.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ActDate() As Date
            Get
                Return Me.actDateField
            End Get
            Set
                Me.actDateField = value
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

        ''' <summary>
        ''' Note is optional in practice: leaving it Nothing omits the element, and a value is
        ''' written as given, with no length or content check.
        ''' </summary>
        Public Property Note() As String
            Get
                Return Me.noteField
            End Get
            Set
                Me.noteField = value
            End Set
        End Property
    End Class
End Namespace
