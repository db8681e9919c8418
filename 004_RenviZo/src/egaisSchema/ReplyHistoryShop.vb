' Models a shop transfer history reply for one alcohol product code and one reporting month and
' year, with a list of DocData entries. Each entry records a document type and id, when the
' operation happened, the quantity, and a related Form2 registration string. The class name
' ReplyHistoryTransferShop differs from the file name. XmlSerializer uses the class name as the
' root element name unless the caller supplies a root override.
Namespace RenviZo.egaisSchema

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyHistoryShop")>  _
    Public Class ReplyHistoryTransferShop

        Private replyDateField As Date

        Private monthReportField As String

        Private yearReportField As String

        Private alcCodeField As String

        Private historyField() As DocDataType

        Public Property ReplyDate() As Date
            Get
                Return Me.replyDateField
            End Get
            Set
                Me.replyDateField = value
            End Set
        End Property

        ''' <summary>
        ''' Month and year are strings, so nothing here checks their range or numeric form. A value
        ''' such as 13, or an empty string, passes through serialization unchanged.
        ''' </summary>
        Public Property monthReport() As String
            Get
                Return Me.monthReportField
            End Get
            Set
                Me.monthReportField = value
            End Set
        End Property

        Public Property yearReport() As String
            Get
                Return Me.yearReportField
            End Get
            Set
                Me.yearReportField = value
            End Set
        End Property

        Public Property AlcCode() As String
            Get
                Return Me.alcCodeField
            End Get
            Set
                Me.alcCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Items are written as DocData elements inside a History wrapper, in array order. Nothing
        ''' items are skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("DocData", IsNullable:=false)>  _
        Public Property History() As DocDataType()
            Get
                Return Me.historyField
            End Get
            Set
                Me.historyField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' DocDataType has no TypeName override, so its XML type name is DocDataType within this
    ''' reply's namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyHistoryShop")>  _
    Public Class DocDataType

        Private docTypeField As String

        Private docIdField As String

        Private operDateField As Date

        Private quantityField As Decimal

        Private regForm2Field As String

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

        Public Property OperDate() As Date
            Get
                Return Me.operDateField
            End Get
            Set
                Me.operDateField = value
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
        ''' RegForm2 holds a registration identifier as text. It has no IsNullable setting, so it is
        ''' omitted from output when Nothing.
        ''' </summary>
        Public Property RegForm2() As String
            Get
                Return Me.regForm2Field
            End Get
            Set
                Me.regForm2Field = value
            End Set
        End Property
    End Class
End Namespace
