' Models a reply that traces the parent chain of a Form2 registration: the form id, the history
' date, and an ordered list of step entries. Each stepBType step links a Form2 id to its
' parentForm2, names the shipper and consignee and the waybill registration id, and gives an
' amount and a level. Following parentForm2 from one step to the Form2 of another walks the chain.
' The classes do not check that such links exist or that they end.
Namespace RenviZo.egaisSchema

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyParentHistForm2")>  _
    Public Class ReplyParentHistForm2

        Private informF2RegIdField As String

        Private histForm2DateField As Date

        Private parentHistField() As stepBType

        Public Property InformF2RegId() As String
            Get
                Return Me.informF2RegIdField
            End Get
            Set
                Me.informF2RegIdField = value
            End Set
        End Property

        Public Property HistForm2Date() As Date
            Get
                Return Me.histForm2DateField
            End Get
            Set
                Me.histForm2DateField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as a ParentHist wrapper of step elements. The array keeps the order the
        ''' document gave, with no sorting by lev.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("step", IsNullable:=false)>  _
        Public Property ParentHist() As stepBType()
            Get
                Return Me.parentHistField
            End Get
            Set
                Me.parentHistField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyParentHistForm2")>  _
    Public Class stepBType

        Private levField As String

        Private form2Field As String

        Private parentForm2Field As String

        Private shipperField As String

        Private consigneeField As String

        Private wBRegIdField As String

        Private amountField As Decimal

        ''' <summary>
        ''' DataType integer marks the value as an xsd integer but keeps it as a string, and the
        ''' serializer does not convert it to a number. Comparing lev values as text therefore puts
        ''' "10" before "9".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property lev() As String
            Get
                Return Me.levField
            End Get
            Set
                Me.levField = value
            End Set
        End Property

        Public Property Form2() As String
            Get
                Return Me.form2Field
            End Get
            Set
                Me.form2Field = value
            End Set
        End Property

        Public Property parentForm2() As String
            Get
                Return Me.parentForm2Field
            End Get
            Set
                Me.parentForm2Field = value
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

        Public Property Consignee() As String
            Get
                Return Me.consigneeField
            End Get
            Set
                Me.consigneeField = value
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
        ''' amount is Decimal and always written, as 0 when unset, because no Specified flag
        ''' accompanies it.
        ''' </summary>
        Public Property amount() As Decimal
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
    End Class
End Namespace
