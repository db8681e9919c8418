' Maps waybill and waybill-act XML documents to plain objects for
' System.Xml.Serialization.XmlSerializer, in several schema versions that each live in their own
' XML namespace. Each container class holds an Identity string, a Header object and a Content
' array of position objects. The serializer reads the attributes, the property names and the
' XmlIgnore'd *Specified flags to decide what to write, and fills the same properties when
' reading. No class validates anything, so rules on required values, ranges or header and position
' consistency fall to callers. Sibling classes such as the v3 and v4 ones have the same shape, so
' a change to one usually needs the same change in the other.
Imports System.Xml.Serialization

Namespace RenviZo.egaisSchema

    ''' <summary>
    ''' Position entry in the ActTTNSingle_v2 namespace. TypeName maps it to the XML type
    ''' PositionType, a name that several classes below also use. Those mappings stay distinct only
    ''' because each class sits in a different namespace. If two classes with the same TypeName and
    ''' namespace meet in one XmlSerializer, building that serializer throws
    ''' InvalidOperationException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PositionType", Namespace:="http://fsrar.ru/WEGAIS/ActTTNSingle_v2")> _
    Public Class PositionType5

        ''' <summary>
        ''' Null means no Identity element is written, because the serializer skips null reference
        ''' members that are not marked nullable.
        ''' </summary>
        Private identityField As String

        Private informF2RegIdField As String

        Private realQuantityField As Decimal

        Private alcPercentField As Decimal

        ''' <summary>
        ''' Paired with alcPercentField. The serializer writes the alcPercent value only when this
        ''' flag is True, so setting the number alone has no effect on the output.
        ''' </summary>
        Private alcPercentFieldSpecified As Boolean

        Private alcPercentMinField As Decimal

        Private alcPercentMinFieldSpecified As Boolean

        Private alcPercentMaxField As Decimal

        Private alcPercentMaxFieldSpecified As Boolean

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set(value As String)
                Me.identityField = value
            End Set
        End Property

        Public Property InformF2RegId() As String
            Get
                Return Me.informF2RegIdField
            End Get
            Set(value As String)
                Me.informF2RegIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Has no Specified companion, so it is always written, and an unset quantity goes out as
        ''' 0. Decimals are written in invariant form, so 12.5 becomes "12.5" whatever the thread
        ''' culture. On reading, a missing element leaves the value at 0.
        ''' </summary>
        Public Property RealQuantity() As Decimal
            Get
                Return Me.realQuantityField
            End Get
            Set(value As Decimal)
                Me.realQuantityField = value
            End Set
        End Property

        ''' <summary>
        ''' The element name comes from the property name, with its lower-case first letter.
        ''' Renaming the property changes the XML element name and breaks matching with existing
        ''' documents.
        ''' </summary>
        Public Property alcPercent() As Decimal
            Get
                Return Me.alcPercentField
            End Get
            Set(value As Decimal)
                Me.alcPercentField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer recognises the name-plus-Specified convention. When writing, alcPercent is
        ''' left out unless this is True. When reading, the serializer sets it True if the element
        ''' was present. Example: alcPercent = 40.5 with the flag False writes no alcPercent
        ''' element. Reading &lt;alcPercent&gt;40.5&lt;/alcPercent&gt; yields 40.5 with the flag
        ''' True. XmlIgnore stops the flag from becoming an element of its own.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property alcPercentSpecified() As Boolean
            Get
                Return Me.alcPercentFieldSpecified
            End Get
            Set(value As Boolean)
                Me.alcPercentFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Has its own independent flag. Nothing here checks that alcPercentMin is at most
        ''' alcPercentMax, or that alcPercent lies between them.
        ''' </summary>
        Public Property alcPercentMin() As Decimal
            Get
                Return Me.alcPercentMinField
            End Get
            Set(value As Decimal)
                Me.alcPercentMinField = value
            End Set
        End Property

        ''' <summary>
        ''' Must be set True separately from alcPercentSpecified. Each of the three percentage
        ''' values is emitted or omitted on its own.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property alcPercentMinSpecified() As Boolean
            Get
                Return Me.alcPercentMinFieldSpecified
            End Get
            Set(value As Boolean)
                Me.alcPercentMinFieldSpecified = value
            End Set
        End Property

        Public Property alcPercentMax() As Decimal
            Get
                Return Me.alcPercentMaxField
            End Get
            Set(value As Decimal)
                Me.alcPercentMaxField = value
            End Set
        End Property

        ''' <summary>
        ''' Left False by default, so a new position writes no alcPercentMax even when alcPercentMax
        ''' holds a nonzero value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property alcPercentMaxSpecified() As Boolean
            Get
                Return Me.alcPercentMaxFieldSpecified
            End Get
            Set(value As Boolean)
                Me.alcPercentMaxFieldSpecified = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Container in the ActTTNSingle_v3 namespace: an Identity, one Header and a list of positions.
    ''' Serializable also allows runtime (non-XML) serialization. DebuggerStepThrough makes the
    ''' debugger step over these accessors. DesignerCategory("code") keeps the designer from
    ''' treating the class as a component.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fsrar.ru/WEGAIS/ActTTNSingle_v3")> _
    Public Class WayBillActType_v3

        Private identityField As String

        ''' <summary>
        ''' Null means no Header element is written. On reading, a document without Header leaves
        ''' this as Nothing, so callers must check it before use.
        ''' </summary>
        Private headerField As WayBillActType_v3Header

        ''' <summary>
        ''' Nothing means the Content element is omitted entirely. An empty array writes an empty
        ''' Content element instead, so the two cases give different XML.
        ''' </summary>
        Private contentField() As PositionType7

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set(value As String)
                Me.identityField = value
            End Set
        End Property

        Public Property Header() As WayBillActType_v3Header
            Get
                Return Me.headerField
            End Get
            Set(value As WayBillActType_v3Header)
                Me.headerField = value
            End Set
        End Property

        ''' <summary>
        ''' With no XmlArray attribute, the array is written as a wrapper element named after the
        ''' property (Content), holding one Position child per entry. IsNullable False means no
        ''' xsi:nil element is written for a Nothing entry.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Position", IsNullable:=False)>
        Public Property Content() As PositionType7()
            Get
                Return Me.contentField
            End Get
            Set(value As PositionType7())
                Me.contentField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Same shape as WayBillActType_v3, but in the ActTTNSingle_v4 namespace and with its own
    ''' header and position types. Objects of one version cannot be assigned to the other, and
    ''' documents of one version do not read into the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fsrar.ru/WEGAIS/ActTTNSingle_v4")> _
    Public Class WayBillActType_v4

        Private identityField As String

        Private headerField As WayBillActType_v4Header

        Private contentField() As PositionType7_v4

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set(value As String)
                Me.identityField = value
            End Set
        End Property

        Public Property Header() As WayBillActType_v4Header
            Get
                Return Me.headerField
            End Get
            Set(value As WayBillActType_v4Header)
                Me.headerField = value
            End Set
        End Property

        ''' <summary>
        ''' Children are still named Position, as in v3. They map to PositionType7_v4, whose XML
        ''' type sits in the v4 namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Position", IsNullable:=False)>
        Public Property Content() As PositionType7_v4()
            Get
                Return Me.contentField
            End Get
            Set(value As PositionType7_v4())
                Me.contentField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' AnonymousType True means this XML type has no schema name of its own: it is defined inline
    ''' under the Header element of WayBillActType_v3. The class name is therefore never written to
    ''' XML, and the type is reached only through that Header property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://fsrar.ru/WEGAIS/ActTTNSingle_v3")> _
    Public Class WayBillActType_v3Header

        ''' <summary>
        ''' Typed AcceptType2, which belongs to the v3 shape. The v4 header uses AcceptType2_v4
        ''' instead, so values cannot be copied between them without conversion.
        ''' </summary>
        Private isAcceptField As AcceptType2

        Private aCTNUMBERField As String

        Private actDateField As Date

        Private wBRegIdField As String

        Private noteField As String

        Public Property IsAccept() As AcceptType2
            Get
                Return Me.isAcceptField
            End Get
            Set(value As AcceptType2)
                Me.isAcceptField = value
            End Set
        End Property

        ''' <summary>
        ''' The element name is the exact upper-case property name. XML matching is case-sensitive,
        ''' so changing the case here stops ACTNUMBER from being read.
        ''' </summary>
        Public Property ACTNUMBER() As String
            Get
                Return Me.aCTNUMBERField
            End Get
            Set(value As String)
                Me.aCTNUMBERField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType "date" writes only the calendar day and drops the time of day. A value at 15:30
        ''' goes out as that day alone and reads back at midnight. With no Specified flag, an unset
        ''' ActDate is still written, as Date.MinValue (year 0001).
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property ActDate() As Date
            Get
                Return Me.actDateField
            End Get
            Set(value As Date)
                Me.actDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Only a string. Nothing here links it to any waybill object, so the caller must supply a
        ''' value matching the waybill being acted on.
        ''' </summary>
        Public Property WBRegId() As String
            Get
                Return Me.wBRegIdField
            End Get
            Set(value As String)
                Me.wBRegIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Optional in practice: a Nothing note produces no Note element, and a missing Note
        ''' element leaves this as Nothing after reading.
        ''' </summary>
        Public Property Note() As String
            Get
                Return Me.noteField
            End Get
            Set(value As String)
                Me.noteField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Anonymous header for the v4 act, with the same members as WayBillActType_v3Header. Only the
    ''' namespace and the IsAccept type differ.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://fsrar.ru/WEGAIS/ActTTNSingle_v4")> _
    Public Class WayBillActType_v4Header

        ''' <summary>
        ''' AcceptType2_v4 rather than AcceptType2. This is the only member whose type differs from
        ''' the v3 header.
        ''' </summary>
        Private isAcceptField As AcceptType2_v4

        Private aCTNUMBERField As String

        Private actDateField As Date

        Private wBRegIdField As String

        Private noteField As String

        Public Property IsAccept() As AcceptType2_v4
            Get
                Return Me.isAcceptField
            End Get
            Set(value As AcceptType2_v4)
                Me.isAcceptField = value
            End Set
        End Property

        Public Property ACTNUMBER() As String
            Get
                Return Me.aCTNUMBERField
            End Get
            Set(value As String)
                Me.aCTNUMBERField = value
            End Set
        End Property

        ''' <summary>
        ''' The same day-only rule as the v3 ActDate applies: the time part is lost on a round trip,
        ''' and an unset value is written as Date.MinValue.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property ActDate() As Date
            Get
                Return Me.actDateField
            End Get
            Set(value As Date)
                Me.actDateField = value
            End Set
        End Property

        Public Property WBRegId() As String
            Get
                Return Me.wBRegIdField
            End Get
            Set(value As String)
                Me.wBRegIdField = value
            End Set
        End Property

        Public Property Note() As String
            Get
                Return Me.noteField
            End Get
            Set(value As String)
                Me.noteField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Position entry in the ActTTNSingle_v3 namespace. It has the same quantity and percentage
    ''' members as PositionType5, plus a MarkInfo list, and reuses the XML type name PositionType
    ''' under its own namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PositionType", Namespace:="http://fsrar.ru/WEGAIS/ActTTNSingle_v3")> _
    Public Class PositionType7

        Private identityField As String

        Private informF2RegIdField As String

        Private realQuantityField As Decimal

        Private alcPercentField As Decimal

        Private alcPercentFieldSpecified As Boolean

        Private alcPercentMinField As Decimal

        Private alcPercentMinFieldSpecified As Boolean

        Private alcPercentMaxField As Decimal

        Private alcPercentMaxFieldSpecified As Boolean

        ''' <summary>
        ''' Nothing means no MarkInfo element at all, while an empty array writes an empty MarkInfo
        ''' element.
        ''' </summary>
        Private markInfoField() As String

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set(value As String)
                Me.identityField = value
            End Set
        End Property

        Public Property InformF2RegId() As String
            Get
                Return Me.informF2RegIdField
            End Get
            Set(value As String)
                Me.informF2RegIdField = value
            End Set
        End Property

        Public Property RealQuantity() As Decimal
            Get
                Return Me.realQuantityField
            End Get
            Set(value As Decimal)
                Me.realQuantityField = value
            End Set
        End Property

        ''' <summary>
        ''' Written only when alcPercentSpecified is True, following the same pairing rule as in
        ''' PositionType5.
        ''' </summary>
        Public Property alcPercent() As Decimal
            Get
                Return Me.alcPercentField
            End Get
            Set(value As Decimal)
                Me.alcPercentField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property alcPercentSpecified() As Boolean
            Get
                Return Me.alcPercentFieldSpecified
            End Get
            Set(value As Boolean)
                Me.alcPercentFieldSpecified = value
            End Set
        End Property

        Public Property alcPercentMin() As Decimal
            Get
                Return Me.alcPercentMinField
            End Get
            Set(value As Decimal)
                Me.alcPercentMinField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property alcPercentMinSpecified() As Boolean
            Get
                Return Me.alcPercentMinFieldSpecified
            End Get
            Set(value As Boolean)
                Me.alcPercentMinFieldSpecified = value
            End Set
        End Property

        Public Property alcPercentMax() As Decimal
            Get
                Return Me.alcPercentMaxField
            End Get
            Set(value As Decimal)
                Me.alcPercentMaxField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property alcPercentMaxSpecified() As Boolean
            Get
                Return Me.alcPercentMaxFieldSpecified
            End Get
            Set(value As Boolean)
                Me.alcPercentMaxFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' The wrapper element MarkInfo is in this class's namespace, while each string inside is
        ''' an amc element in the CommonV3 namespace. Reading a document whose amc items use another
        ''' namespace leaves those items out of the array. Nothing entries produce no element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("amc", Namespace:="http://fsrar.ru/WEGAIS/CommonV3", IsNullable:=False)>
        Public Property MarkInfo() As String()
            Get
                Return Me.markInfoField
            End Get
            Set(value As String())
                Me.markInfoField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The v4 counterpart of PositionType7. Its members are identical; only the XML namespace
    ''' differs, so one class can be copied into the other member by member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PositionType", Namespace:="http://fsrar.ru/WEGAIS/ActTTNSingle_v4")> _
    Public Class PositionType7_v4

        Private identityField As String

        Private informF2RegIdField As String

        Private realQuantityField As Decimal

        Private alcPercentField As Decimal

        Private alcPercentFieldSpecified As Boolean

        Private alcPercentMinField As Decimal

        Private alcPercentMinFieldSpecified As Boolean

        Private alcPercentMaxField As Decimal

        Private alcPercentMaxFieldSpecified As Boolean

        Private markInfoField() As String

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set(value As String)
                Me.identityField = value
            End Set
        End Property

        Public Property InformF2RegId() As String
            Get
                Return Me.informF2RegIdField
            End Get
            Set(value As String)
                Me.informF2RegIdField = value
            End Set
        End Property

        Public Property RealQuantity() As Decimal
            Get
                Return Me.realQuantityField
            End Get
            Set(value As Decimal)
                Me.realQuantityField = value
            End Set
        End Property

        Public Property alcPercent() As Decimal
            Get
                Return Me.alcPercentField
            End Get
            Set(value As Decimal)
                Me.alcPercentField = value
            End Set
        End Property

        ''' <summary>
        ''' The flag-and-value rule holds here too. Reading sets it True only when alcPercent
        ''' appears in the document.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property alcPercentSpecified() As Boolean
            Get
                Return Me.alcPercentFieldSpecified
            End Get
            Set(value As Boolean)
                Me.alcPercentFieldSpecified = value
            End Set
        End Property

        Public Property alcPercentMin() As Decimal
            Get
                Return Me.alcPercentMinField
            End Get
            Set(value As Decimal)
                Me.alcPercentMinField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property alcPercentMinSpecified() As Boolean
            Get
                Return Me.alcPercentMinFieldSpecified
            End Get
            Set(value As Boolean)
                Me.alcPercentMinFieldSpecified = value
            End Set
        End Property

        Public Property alcPercentMax() As Decimal
            Get
                Return Me.alcPercentMaxField
            End Get
            Set(value As Decimal)
                Me.alcPercentMaxField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>
        Public Property alcPercentMaxSpecified() As Boolean
            Get
                Return Me.alcPercentMaxFieldSpecified
            End Get
            Set(value As Boolean)
                Me.alcPercentMaxFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' The amc items use the CommonV3 namespace here as in v3. These strings are the only part
        ''' of a position that is namespace-identical across the two versions.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("amc", Namespace:="http://fsrar.ru/WEGAIS/CommonV3", IsNullable:=False)>
        Public Property MarkInfo() As String()
            Get
                Return Me.markInfoField
            End Get
            Set(value As String())
                Me.markInfoField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Waybill container in the TTNSingle_v2 namespace. It follows the Identity, Header and Content
    ''' layout of the act classes, but its header carries shipment details rather than an
    ''' acceptance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fsrar.ru/WEGAIS/TTNSingle_v2")> _
    Public Class WayBillType_v2

        Private identityField As String

        ''' <summary>
        ''' Nothing means no Header element, which leaves the written waybill without its type,
        ''' number, dates and parties.
        ''' </summary>
        Private headerField As WayBillType_v2Header

        Private contentField() As PositionType4

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set(value As String)
                Me.identityField = value
            End Set
        End Property

        Public Property Header() As WayBillType_v2Header
            Get
                Return Me.headerField
            End Get
            Set(value As WayBillType_v2Header)
                Me.headerField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a Content wrapper with Position children of type PositionType4. Null entries
        ''' are skipped rather than written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Position", IsNullable:=False)>
        Public Property Content() As PositionType4()
            Get
                Return Me.contentField
            End Get
            Set(value As PositionType4())
                Me.contentField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Anonymous header type for v2 waybills, defined inline under WayBillType_v2.Header. It is
    ''' never written under its own class name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://fsrar.ru/WEGAIS/TTNSingle_v2")> _
    Public Class WayBillType_v2Header

        ''' <summary>
        ''' The initializer runs before the serializer fills any properties. A new header is
        ''' therefore written with WBInvoiceFromMe unless Type is changed, and a document without a
        ''' Type element reads back with this same value.
        ''' </summary>
        Private typeField As WbType1 = WbType1.WBInvoiceFromMe

        Private nUMBERField As String

        Private dateField As Date

        Private shippingDateField As Date

        Private transportField As TransportType1

        Private shipperField As OrgInfoRus_v2

        Private consigneeField As OrgInfo_v2

        Private baseField As String

        Private noteField As String

        Private varField1Field As String

        Private varField2Field As String

        Private varField3Field As String

        Public Property Type() As WbType1
            Get
                Return Me.typeField
            End Get
            Set(value As WbType1)
                Me.typeField = value
            End Set
        End Property

        ''' <summary>
        ''' The element name is the exact upper-case NUMBER, so case changes here break reading of
        ''' existing documents.
        ''' </summary>
        Public Property NUMBER() As String
            Get
                Return Me.nUMBERField
            End Get
            Set(value As String)
                Me.nUMBERField = value
            End Set
        End Property

        ''' <summary>
        ''' Brackets are needed because Date is a Visual Basic keyword; the element is still named
        ''' Date. DataType "date" keeps only the day, so a time set here is lost.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set(value As Date)
                Me.dateField = value
            End Set
        End Property

        ''' <summary>
        ''' Always written, because there is no Specified flag; an unset value goes out as
        ''' Date.MinValue. Nothing checks ShippingDate against Date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property ShippingDate() As Date
            Get
                Return Me.shippingDateField
            End Get
            Set(value As Date)
                Me.shippingDateField = value
            End Set
        End Property

        ''' <summary>
        ''' TransportType1 maps to the TransportType XML type in the TTNSingle_v2 namespace. The v3
        ''' and v4 headers use TransportType2 instead.
        ''' </summary>
        Public Property Transport() As TransportType1
            Get
                Return Me.transportField
            End Get
            Set(value As TransportType1)
                Me.transportField = value
            End Set
        End Property

        ''' <summary>
        ''' Shipper and Consignee are different classes (OrgInfoRus_v2 and OrgInfo_v2), so an object
        ''' built for one party cannot be assigned to the other without conversion.
        ''' </summary>
        Public Property Shipper() As OrgInfoRus_v2
            Get
                Return Me.shipperField
            End Get
            Set(value As OrgInfoRus_v2)
                Me.shipperField = value
            End Set
        End Property

        Public Property Consignee() As OrgInfo_v2
            Get
                Return Me.consigneeField
            End Get
            Set(value As OrgInfo_v2)
                Me.consigneeField = value
            End Set
        End Property

        ''' <summary>
        ''' Base, Note and the three VarField strings are all plain optional strings: Nothing omits
        ''' the element, and a missing element reads back as Nothing.
        ''' </summary>
        Public Property Base() As String
            Get
                Return Me.baseField
            End Get
            Set(value As String)
                Me.baseField = value
            End Set
        End Property

        Public Property Note() As String
            Get
                Return Me.noteField
            End Get
            Set(value As String)
                Me.noteField = value
            End Set
        End Property

        ''' <summary>
        ''' Free string slots with no checks on content or length. Whatever is set here goes into
        ''' the document unchanged.
        ''' </summary>
        Public Property VarField1() As String
            Get
                Return Me.varField1Field
            End Get
            Set(value As String)
                Me.varField1Field = value
            End Set
        End Property

        Public Property VarField2() As String
            Get
                Return Me.varField2Field
            End Get
            Set(value As String)
                Me.varField2Field = value
            End Set
        End Property

        Public Property VarField3() As String
            Get
                Return Me.varField3Field
            End Get
            Set(value As String)
                Me.varField3Field = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Ten optional strings for the transport section, mapped to the TransportType XML type in
    ''' TTNSingle_v2. Each Nothing property produces no element, so an all-Nothing instance writes
    ''' an empty Transport element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="TransportType", Namespace:="http://fsrar.ru/WEGAIS/TTNSingle_v2")> _
    Public Class TransportType1

        Private tRAN_TYPEField As String

        Private tRAN_COMPANYField As String

        Private tRAN_CARField As String

        Private tRAN_TRAILERField As String

        Private tRAN_CUSTOMERField As String

        Private tRAN_DRIVERField As String

        Private tRAN_LOADPOINTField As String

        Private tRAN_UNLOADPOINTField As String

        Private tRAN_REDIRECTField As String

        Private tRAN_FORWARDERField As String

        ''' <summary>
        ''' The element names are the exact upper-case TRAN_ property names, so renaming any of
        ''' these properties changes the XML they read and write.
        ''' </summary>
        Public Property TRAN_TYPE() As String
            Get
                Return Me.tRAN_TYPEField
            End Get
            Set(value As String)
                Me.tRAN_TYPEField = value
            End Set
        End Property

        Public Property TRAN_COMPANY() As String
            Get
                Return Me.tRAN_COMPANYField
            End Get
            Set(value As String)
                Me.tRAN_COMPANYField = value
            End Set
        End Property

        Public Property TRAN_CAR() As String
            Get
                Return Me.tRAN_CARField
            End Get
            Set(value As String)
                Me.tRAN_CARField = value
            End Set
        End Property

        Public Property TRAN_TRAILER() As String
            Get
                Return Me.tRAN_TRAILERField
            End Get
            Set(value As String)
                Me.tRAN_TRAILERField = value
            End Set
        End Property

        Public Property TRAN_CUSTOMER() As String
            Get
                Return Me.tRAN_CUSTOMERField
            End Get
            Set(value As String)
                Me.tRAN_CUSTOMERField = value
            End Set
        End Property

        Public Property TRAN_DRIVER() As String
            Get
                Return Me.tRAN_DRIVERField
            End Get
            Set(value As String)
                Me.tRAN_DRIVERField = value
            End Set
        End Property

        Public Property TRAN_LOADPOINT() As String
            Get
                Return Me.tRAN_LOADPOINTField
            End Get
            Set(value As String)
                Me.tRAN_LOADPOINTField = value
            End Set
        End Property

        Public Property TRAN_UNLOADPOINT() As String
            Get
                Return Me.tRAN_UNLOADPOINTField
            End Get
            Set(value As String)
                Me.tRAN_UNLOADPOINTField = value
            End Set
        End Property

        ''' <summary>
        ''' Like every other member here, it is independent: nothing ties the redirect or forwarder
        ''' values to the load and unload points.
        ''' </summary>
        Public Property TRAN_REDIRECT() As String
            Get
                Return Me.tRAN_REDIRECTField
            End Get
            Set(value As String)
                Me.tRAN_REDIRECTField = value
            End Set
        End Property

        Public Property TRAN_FORWARDER() As String
            Get
                Return Me.tRAN_FORWARDERField
            End Get
            Set(value As String)
                Me.tRAN_FORWARDERField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A one-member wrapper in the ProductRef_v2 namespace around a single InformF2Item. If the
    ''' item is Nothing, the wrapper element is still written but stays empty.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fsrar.ru/WEGAIS/ProductRef_v2")> _
    Public Class InformF2Type

        Private informF2ItemField As InformF2TypeItem

        Public Property InformF2Item() As InformF2TypeItem
            Get
                Return Me.informF2ItemField
            End Get
            Set(value As InformF2TypeItem)
                Me.informF2ItemField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Waybill container in the TTNSingle_v3 namespace. It has the same layout as WayBillType_v2
    ''' but uses WayBillType_v3Header and PositionType6 entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fsrar.ru/WEGAIS/TTNSingle_v3")> _
    Public Class WayBillType_v3

        Private identityField As String

        Private headerField As WayBillType_v3Header

        ''' <summary>
        ''' Nothing omits Content, while an empty array writes an empty Content element. Readers of
        ''' the resulting XML see these two cases differently.
        ''' </summary>
        Private contentField() As PositionType6

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set(value As String)
                Me.identityField = value
            End Set
        End Property

        Public Property Header() As WayBillType_v3Header
            Get
                Return Me.headerField
            End Get
            Set(value As WayBillType_v3Header)
                Me.headerField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("Position", IsNullable:=False)>
        Public Property Content() As PositionType6()
            Get
                Return Me.contentField
            End Get
            Set(value As PositionType6())
                Me.contentField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Waybill container in the TTNSingle_v4 namespace, paired with WayBillType_v4Header and
    ''' PositionType_v4. It is not interchangeable with the v3 container even though the layout
    ''' matches.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fsrar.ru/WEGAIS/TTNSingle_v4")> _
    Public Class WayBillType_v4

        Private identityField As String

        Private headerField As WayBillType_v4Header

        Private contentField() As PositionType_v4

        Public Property Identity() As String
            Get
                Return Me.identityField
            End Get
            Set(value As String)
                Me.identityField = value
            End Set
        End Property

        Public Property Header() As WayBillType_v4Header
            Get
                Return Me.headerField
            End Get
            Set(value As WayBillType_v4Header)
                Me.headerField = value
            End Set
        End Property

        ''' <summary>
        ''' Items are again named Position, so only the namespace tells a v4 position from a v3 one
        ''' in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Position", IsNullable:=False)>
        Public Property Content() As PositionType_v4()
            Get
                Return Me.contentField
            End Get
            Set(value As PositionType_v4())
                Me.contentField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Anonymous v3 waybill header. It differs from the v2 header only in using WbType2 and
    ''' TransportType2, and in its namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://fsrar.ru/WEGAIS/TTNSingle_v3")> _
    Public Class WayBillType_v3Header

        ''' <summary>
        ''' WbType2 rather than WbType1. As in v2, the WBInvoiceFromMe initializer is the value
        ''' written or kept whenever Type is not set or is absent from the document.
        ''' </summary>
        Private typeField As WbType2 = WbType2.WBInvoiceFromMe

        Private nUMBERField As String

        Private dateField As Date

        Private shippingDateField As Date

        Private transportField As TransportType2

        Private shipperField As OrgInfoRus_v2

        Private consigneeField As OrgInfo_v2

        Private baseField As String

        Private noteField As String

        Private varField1Field As String

        Private varField2Field As String

        Private varField3Field As String

        Public Property Type() As WbType2
            Get
                Return Me.typeField
            End Get
            Set(value As WbType2)
                Me.typeField = value
            End Set
        End Property

        Public Property NUMBER() As String
            Get
                Return Me.nUMBERField
            End Get
            Set(value As String)
                Me.nUMBERField = value
            End Set
        End Property

        ''' <summary>
        ''' Only the day survives serialization. Callers comparing a read-back Date with a value
        ''' that had a time part will see a mismatch.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set(value As Date)
                Me.dateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property ShippingDate() As Date
            Get
                Return Me.shippingDateField
            End Get
            Set(value As Date)
                Me.shippingDateField = value
            End Set
        End Property

        ''' <summary>
        ''' TransportType2 is also used by the v4 header, so changes to that class affect both v3
        ''' and v4 waybills.
        ''' </summary>
        Public Property Transport() As TransportType2
            Get
                Return Me.transportField
            End Get
            Set(value As TransportType2)
                Me.transportField = value
            End Set
        End Property

        Public Property Shipper() As OrgInfoRus_v2
            Get
                Return Me.shipperField
            End Get
            Set(value As OrgInfoRus_v2)
                Me.shipperField = value
            End Set
        End Property

        Public Property Consignee() As OrgInfo_v2
            Get
                Return Me.consigneeField
            End Get
            Set(value As OrgInfo_v2)
                Me.consigneeField = value
            End Set
        End Property

        Public Property Base() As String
            Get
                Return Me.baseField
            End Get
            Set(value As String)
                Me.baseField = value
            End Set
        End Property

        Public Property Note() As String
            Get
                Return Me.noteField
            End Get
            Set(value As String)
                Me.noteField = value
            End Set
        End Property

        Public Property VarField1() As String
            Get
                Return Me.varField1Field
            End Get
            Set(value As String)
                Me.varField1Field = value
            End Set
        End Property

        Public Property VarField2() As String
            Get
                Return Me.varField2Field
            End Get
            Set(value As String)
                Me.varField2Field = value
            End Set
        End Property

        Public Property VarField3() As String
            Get
                Return Me.varField3Field
            End Get
            Set(value As String)
                Me.varField3Field = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Anonymous v4 waybill header. Its member types (WbType2, TransportType2, OrgInfoRus_v2,
    ''' OrgInfo_v2) are the same as the v3 header's, and only its own namespace differs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://fsrar.ru/WEGAIS/TTNSingle_v4")> _
    Public Class WayBillType_v4Header

        ''' <summary>
        ''' Uses the same type and default as the v3 header, so a value read from a v3 header can be
        ''' assigned here directly.
        ''' </summary>
        Private typeField As WbType2 = WbType2.WBInvoiceFromMe

        Private nUMBERField As String

        Private dateField As Date

        Private shippingDateField As Date

        Private transportField As TransportType2

        Private shipperField As OrgInfoRus_v2

        Private consigneeField As OrgInfo_v2

        Private baseField As String

        Private noteField As String

        Private varField1Field As String

        Private varField2Field As String

        Private varField3Field As String

        Public Property Type() As WbType2
            Get
                Return Me.typeField
            End Get
            Set(value As WbType2)
                Me.typeField = value
            End Set
        End Property

        Public Property NUMBER() As String
            Get
                Return Me.nUMBERField
            End Get
            Set(value As String)
                Me.nUMBERField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set(value As Date)
                Me.dateField = value
            End Set
        End Property

        ''' <summary>
        ''' Always written: an unset ShippingDate appears as Date.MinValue rather than being left
        ''' out.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>
        Public Property ShippingDate() As Date
            Get
                Return Me.shippingDateField
            End Get
            Set(value As Date)
                Me.shippingDateField = value
            End Set
        End Property

        Public Property Transport() As TransportType2
            Get
                Return Me.transportField
            End Get
            Set(value As TransportType2)
                Me.transportField = value
            End Set
        End Property

        Public Property Shipper() As OrgInfoRus_v2
            Get
                Return Me.shipperField
            End Get
            Set(value As OrgInfoRus_v2)
                Me.shipperField = value
            End Set
        End Property

        Public Property Consignee() As OrgInfo_v2
            Get
                Return Me.consigneeField
            End Get
            Set(value As OrgInfo_v2)
                Me.consigneeField = value
            End Set
        End Property

        Public Property Base() As String
            Get
                Return Me.baseField
            End Get
            Set(value As String)
                Me.baseField = value
            End Set
        End Property

        Public Property Note() As String
            Get
                Return Me.noteField
            End Get
            Set(value As String)
                Me.noteField = value
            End Set
        End Property

        Public Property VarField1() As String
            Get
                Return Me.varField1Field
            End Get
            Set(value As String)
                Me.varField1Field = value
            End Set
        End Property

        Public Property VarField2() As String
            Get
                Return Me.varField2Field
            End Get
            Set(value As String)
                Me.varField2Field = value
            End Set
        End Property

        Public Property VarField3() As String
            Get
                Return Me.varField3Field
            End Get
            Set(value As String)
                Me.varField3Field = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The same ten optional transport strings as TransportType1, but mapped under the TTNSingle_v3
    ''' namespace. Both the v3 and v4 headers reference this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="TransportType", Namespace:="http://fsrar.ru/WEGAIS/TTNSingle_v3")> _
    Public Class TransportType2

        Private tRAN_TYPEField As String

        Private tRAN_COMPANYField As String

        Private tRAN_CARField As String

        Private tRAN_TRAILERField As String

        Private tRAN_CUSTOMERField As String

        Private tRAN_DRIVERField As String

        Private tRAN_LOADPOINTField As String

        Private tRAN_UNLOADPOINTField As String

        Private tRAN_REDIRECTField As String

        Private tRAN_FORWARDERField As String

        ''' <summary>
        ''' Element names must match the upper-case TRAN_ spelling exactly, just as in
        ''' TransportType1.
        ''' </summary>
        Public Property TRAN_TYPE() As String
            Get
                Return Me.tRAN_TYPEField
            End Get
            Set(value As String)
                Me.tRAN_TYPEField = value
            End Set
        End Property

        Public Property TRAN_COMPANY() As String
            Get
                Return Me.tRAN_COMPANYField
            End Get
            Set(value As String)
                Me.tRAN_COMPANYField = value
            End Set
        End Property

        Public Property TRAN_CAR() As String
            Get
                Return Me.tRAN_CARField
            End Get
            Set(value As String)
                Me.tRAN_CARField = value
            End Set
        End Property

        Public Property TRAN_TRAILER() As String
            Get
                Return Me.tRAN_TRAILERField
            End Get
            Set(value As String)
                Me.tRAN_TRAILERField = value
            End Set
        End Property

        Public Property TRAN_CUSTOMER() As String
            Get
                Return Me.tRAN_CUSTOMERField
            End Get
            Set(value As String)
                Me.tRAN_CUSTOMERField = value
            End Set
        End Property

        Public Property TRAN_DRIVER() As String
            Get
                Return Me.tRAN_DRIVERField
            End Get
            Set(value As String)
                Me.tRAN_DRIVERField = value
            End Set
        End Property

        Public Property TRAN_LOADPOINT() As String
            Get
                Return Me.tRAN_LOADPOINTField
            End Get
            Set(value As String)
                Me.tRAN_LOADPOINTField = value
            End Set
        End Property

        Public Property TRAN_UNLOADPOINT() As String
            Get
                Return Me.tRAN_UNLOADPOINTField
            End Get
            Set(value As String)
                Me.tRAN_UNLOADPOINTField = value
            End Set
        End Property

        Public Property TRAN_REDIRECT() As String
            Get
                Return Me.tRAN_REDIRECTField
            End Get
            Set(value As String)
                Me.tRAN_REDIRECTField = value
            End Set
        End Property

        ''' <summary>
        ''' Setting Nothing leaves TRAN_FORWARDER out of the written Transport element.
        ''' </summary>
        Public Property TRAN_FORWARDER() As String
            Get
                Return Me.tRAN_FORWARDERField
            End Get
            Set(value As String)
                Me.tRAN_FORWARDERField = value
            End Set
        End Property

    End Class

End Namespace
