' Carries a reply that pairs one OrgInfo_v2 organization record with a version timestamp, bound by
' XmlSerializer to its own reply namespace.
Namespace RenviZo.egaisSchema

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ReplyClientVersion")>  _
    Public Class ReplyClientVersion

        Private versionDateField As Date

        Private clientField As OrgInfo_v2

        ''' <summary>
        ''' Date has no DataType here, so it is written as a full xsd dateTime. Because Date is a
        ''' value type with no Specified flag, the element is always emitted, as Date.MinValue if
        ''' never set.
        ''' </summary>
        Public Property VersionDate() As Date
            Get
                Return Me.versionDateField
            End Get
            Set
                Me.versionDateField = value
            End Set
        End Property

        Public Property Client() As OrgInfo_v2
            Get
                Return Me.clientField
            End Get
            Set
                Me.clientField = value
            End Set
        End Property
    End Class
End Namespace
