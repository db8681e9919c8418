Namespace RenviZo.egaisSchema

    ''' <summary>
    ''' Reply to a sent document. DocType names the document it answers. Result carries the
    ''' conclusion on the document itself; OperationResult carries the outcome of an operation
    ''' started by it. A ticket holds one of the two, and the other stays Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/Ticket")>  _
    Public Class TicketType

        ''' <summary>
        ''' Filled by XmlSerializer from the ticket's date element. Date is a value type, so an
        ''' unset ticket date reads as Date.MinValue rather than Nothing.
        ''' </summary>
        Private ticketDateField As Date

        ''' <summary>
        ''' Kept as free text: no enumeration restricts which document names can arrive here.
        ''' </summary>
        Private docTypeField As String

        ''' <summary>
        ''' A caller must test this for Nothing before reading Result.Conclusion. On a ticket that
        ''' carries an OperationResult instead, reading Result.Conclusion throws
        ''' NullReferenceException.
        ''' </summary>
        Private resultField As TicketResultType

        ''' <summary>
        ''' Read it the same way as Result: check for Nothing first, because on a ticket that
        ''' carries a Result this stays unset.
        ''' </summary>
        Private operationResultField As OperationResultType

        ''' <summary>
        ''' No DataType is set, so this is a full xs:dateTime with its time part.
        ''' </summary>
        Public Property TicketDate() As Date
            Get
                Return Me.ticketDateField
            End Get
            Set
                Me.ticketDateField = value
            End Set
        End Property

        Public Property DocType() As String
            Get
                Return Me.docTypeField
            End Get
            Set
                Me.docTypeField = value
            End Set
        End Property

        Public Property Result() As TicketResultType
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property

        Public Property OperationResult() As OperationResultType
            Get
                Return Me.operationResultField
            End Get
            Set
                Me.operationResultField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Conclusion on the sent document itself. Comments holds the accompanying text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/Ticket")>  _
    Public Class TicketResultType

        ''' <summary>
        ''' The same ConclusionType as OperationResultType.OperationResult, so both kinds of outcome
        ''' share one set of values.
        ''' </summary>
        Private conclusionField As ConclusionType

        Private commentsField As String

        Public Property Conclusion() As ConclusionType
            Get
                Return Me.conclusionField
            End Get
            Set
                Me.conclusionField = value
            End Set
        End Property

        Public Property Comments() As String
            Get
                Return Me.commentsField
            End Get
            Set
                Me.commentsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Outcome of an operation started by the document. OperationName identifies the operation, and
    ''' OperationComment explains the outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/Ticket")>  _
    Public Class OperationResultType

        Private operationNameField As String

        Private operationResultField As ConclusionType

        Private operationCommentField As String

        Public Property OperationName() As String
            Get
                Return Me.operationNameField
            End Get
            Set
                Me.operationNameField = value
            End Set
        End Property

        ''' <summary>
        ''' The same property name as TicketType.OperationResult, one level down and of a different
        ''' type. A full read is therefore ticket.OperationResult.OperationResult.
        ''' </summary>
        Public Property OperationResult() As ConclusionType
            Get
                Return Me.operationResultField
            End Get
            Set
                Me.operationResultField = value
            End Set
        End Property

        Public Property OperationComment() As String
            Get
                Return Me.operationCommentField
            End Get
            Set
                Me.operationCommentField = value
            End Set
        End Property
    End Class
End Namespace
