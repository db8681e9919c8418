' Models a reply with the marks remaining for one Form2 registration at a given date, held as an
' array of strings.
Namespace RenviZo.egaisSchema

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyRestBCode")>  _
    Public Class ReplyRestBCode

        Private restsDateField As Date

        Private inform2RegIdField As String

        Private markInfoField() As String

        ''' <summary>
        ''' Written as a dateTime including the time, and always present because Date is a value
        ''' type.
        ''' </summary>
        Public Property RestsDate() As Date
            Get
                Return Me.restsDateField
            End Get
            Set
                Me.restsDateField = value
            End Set
        End Property

        Public Property Inform2RegId() As String
            Get
                Return Me.inform2RegIdField
            End Get
            Set
                Me.inform2RegIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Each string is written as an amc element in a separate common namespace, not this
        ''' reply's own namespace, inside a MarkInfo wrapper. Nothing strings are skipped, and the
        ''' order follows the array.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("amc", GetType(String), [Namespace]:="http://fsrar.ru/WEGAIS/CommonV3", IsNullable:=false)>  _
        Public Property MarkInfo() As String()
            Get
                Return Me.markInfoField
            End Get
            Set
                Me.markInfoField = value
            End Set
        End Property
    End Class
End Namespace
