' Models a history reply for a registration form: the form identifier, the history date, and a
' list of operations. Each operation carries a document type and id, an operation string, a
' quantity and a date. The entries use OperationBType1, whose XML type name is OperationBType in
' this reply's namespace, so it does not clash with the OperationBType class used by the other
' history reply.
Namespace RenviZo.egaisSchema

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyHistForm2")>  _
    Public Class ReplyHistForm2

        Private informF2RegIdField As String

        Private histForm2DateField As Date

        Private historyF2Field() As OperationBType1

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
        ''' Serialized as a HistoryF2 wrapper of OperationB elements, in array order. Nothing
        ''' entries are skipped, and a Nothing array leaves the wrapper out.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("OperationB", IsNullable:=false)>  _
        Public Property HistoryF2() As OperationBType1()
            Get
                Return Me.historyF2Field
            End Get
            Set
                Me.historyF2Field = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The shape matches OperationBType field for field, yet the two are separate types because
    ''' their XML namespaces differ. An instance of one cannot be serialized in place of the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="OperationBType", [Namespace]:="http://fsrar.ru/WEGAIS/ReplyHistForm2")>  _
    Public Class OperationBType1

        Private docTypeField As String

        Private docIdField As String

        Private operationField As String

        Private quantityField As Decimal

        Private operDateField As Date

        Public Property DocType() As String
            Get
                Return Me.docTypeField
            End Get
            Set
                Me.docTypeField = value
            End Set
        End Property

        Public Property DocId() As String
            Get
                Return Me.docIdField
            End Get
            Set
                Me.docIdField = value
            End Set
        End Property

        Public Property Operation() As String
            Get
                Return Me.operationField
            End Get
            Set
                Me.operationField = value
            End Set
        End Property

        Public Property Quantity() As Decimal
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property

        ''' <summary>
        ''' OperDate has no DataType, so it is written as an xsd dateTime that includes the time,
        ''' unlike the date-only fields in other replies.
        ''' </summary>
        Public Property OperDate() As Date
            Get
                Return Me.operDateField
            End Get
            Set
                Me.operDateField = value
            End Set
        End Property
    End Class
End Namespace
