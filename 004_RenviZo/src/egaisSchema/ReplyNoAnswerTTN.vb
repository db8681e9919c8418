' Models a reply listing the waybills that have had no answer for one consignee, together with the
' reply date and a list of NoAnswer entries. Each NoAnswerType entry holds the waybill
' registration id, the waybill number and date, and the shipper. Every field is a string except
' the dates, and XmlSerializer maps them one to one onto elements in this reply's namespace.
Namespace RenviZo.egaisSchema

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyNoAnswerTTN")>  _
    Public Class NoAnswerTTN

        Private consigneeField As String

        Private replyDateField As Date

        Private ttnlistField() As NoAnswerType

        ''' <summary>
        ''' Consignee and Shipper here are plain identifier strings, unlike ReplyFormB, where the
        ''' parties are full OrgInfo records.
        ''' </summary>
        Public Property Consignee() As String
            Get
                Return Me.consigneeField
            End Get
            Set
                Me.consigneeField = value
            End Set
        End Property

        ''' <summary>
        ''' ReplyDate has no DataType, so it is written with its time part as an xsd dateTime.
        ''' </summary>
        Public Property ReplyDate() As Date
            Get
                Return Me.replyDateField
            End Get
            Set
                Me.replyDateField = value
            End Set
        End Property

        ''' <summary>
        ''' The list element is named ttnlist after the property and holds NoAnswer children.
        ''' Nothing entries are not written, and a Nothing array omits the list element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("NoAnswer", IsNullable:=false)>  _
        Public Property ttnlist() As NoAnswerType()
            Get
                Return Me.ttnlistField
            End Get
            Set
                Me.ttnlistField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyNoAnswerTTN")>  _
    Public Class NoAnswerType

        Private wbRegIDField As String

        Private ttnNumberField As String

        Private ttnDateField As Date

        Private shipperField As String

        Public Property WbRegID() As String
            Get
                Return Me.wbRegIDField
            End Get
            Set
                Me.wbRegIDField = value
            End Set
        End Property

        Public Property ttnNumber() As String
            Get
                Return Me.ttnNumberField
            End Get
            Set
                Me.ttnNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' Written date-only, as yyyy-MM-dd, so any time of day held in the Date is dropped on
        ''' output.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ttnDate() As Date
            Get
                Return Me.ttnDateField
            End Get
            Set
                Me.ttnDateField = value
            End Set
        End Property

        Public Property Shipper() As String
            Get
                Return Me.shipperField
            End Get
            Set
                Me.shipperField = value
            End Set
        End Property
    End Class
End Namespace
