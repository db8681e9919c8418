' Models the history reply for a form B registration: its identifier, the history date, and an
' ordered list of OperationB entries. Each entry holds a document type, document id, operation,
' quantity and date. XmlSerializer fills the HistoryB array from the wrapper element, and the
' entry type is bound to this reply's own XML namespace.
Namespace RenviZo.egaisSchema

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyHistFormB")>  _
    Public Class ReplyHistFormB

        Private informBRegIdField As String

        Private histFormBDateField As Date

        Private historyBField() As OperationBType

        Public Property InformBRegId() As String
            Get
                Return Me.informBRegIdField
            End Get
            Set
                Me.informBRegIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a full dateTime and always present in output, because Date is a value type
        ''' with no Specified flag. When unset, it becomes 0001-01-01T00:00:00.
        ''' </summary>
        Public Property HistFormBDate() As Date
            Get
                Return Me.histFormBDateField
            End Get
            Set
                Me.histFormBDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Produces a HistoryB wrapper containing OperationB items. The item element name comes
        ''' from this attribute, not from the class name.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("OperationB", IsNullable:=false)>  _
        Public Property HistoryB() As OperationBType()
            Get
                Return Me.historyBField
            End Get
            Set
                Me.historyBField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyHistFormB")>  _
    Public Class OperationBType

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

        ''' <summary>
        ''' Operation is kept as free text, and the class imposes no list of allowed values.
        ''' </summary>
        Public Property Operation() As String
            Get
                Return Me.operationField
            End Get
            Set
                Me.operationField = value
            End Set
        End Property

        ''' <summary>
        ''' Quantity is Decimal, so fractional amounts keep exact decimal precision. With no
        ''' Specified flag it is always written, as 0 when unassigned.
        ''' </summary>
        Public Property Quantity() As Decimal
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property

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
