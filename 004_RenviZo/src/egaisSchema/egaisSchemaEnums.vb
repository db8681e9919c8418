' Enumerations that XmlSerializer binds to the schema namespaces named in their attributes.
' Several share one XML type name, AcceptType or ConclusionType, across different namespaces. Each
' therefore gets a distinct .NET name but still serializes under the shared XML name. Members are
' written and read as their own names, so renaming a member changes the XML text it matches.
Namespace RenviZo.egaisSchema

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/ActTTNSingle")>
    Public Enum AcceptType
        ''' <summary>
        ''' This namespace allows only these two values; the later AcceptType variants add
        ''' Differences.
        ''' </summary>
        Accepted
        Rejected
    End Enum

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="AcceptType", [Namespace]:="http://fsrar.ru/WEGAIS/ActTTNSingle_v2")>
    Public Enum AcceptType1
        ''' <summary>
        ''' Same XML name as AcceptType but in the v2 namespace, with a third value, Differences.
        ''' </summary>
        Accepted
        Rejected
        Differences
    End Enum

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="AcceptType", [Namespace]:="http://fsrar.ru/WEGAIS/ActTTNSingle_v3")>
    Public Enum AcceptType2
        ''' <summary>
        ''' Mirrors AcceptType1 in the v3 namespace; it stays a separate enum because each namespace
        ''' needs its own type.
        ''' </summary>
        Accepted
        Rejected
        Differences
    End Enum

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="AcceptType", [Namespace]:="http://fsrar.ru/WEGAIS/ActTTNSingle_v4")>
    Public Enum AcceptType2_v4
        ''' <summary>
        ''' The v4 namespace version, with the same three values in the same order, so their
        ''' integers also match.
        ''' </summary>
        Accepted
        Rejected
        Differences
    End Enum

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/Ticket")>
    Public Enum ConclusionType
        ''' <summary>
        ''' The Ticket namespace allows only these two conclusions.
        ''' </summary>
        Accepted
        Rejected
    End Enum

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ConclusionType", [Namespace]:="http://fsrar.ru/WEGAIS/ConfirmTicket")>
    Public Enum ConclusionType1
        ''' <summary>
        ''' Same XML name as ConclusionType, but bound to the ConfirmTicket namespace.
        ''' </summary>
        Accepted
        Rejected
    End Enum

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ConclusionType", [Namespace]:="http://fsrar.ru/WEGAIS/ConfirmRepealWB")>
    Public Enum ConclusionType2
        ''' <summary>
        ''' Same XML name again, bound to the ConfirmRepealWB namespace.
        ''' </summary>
        Accepted
        Rejected
    End Enum

    <System.SerializableAttribute(),
     System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.6.1055.0"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fsrar.ru/WEGAIS/InfoVersionTTN")>
    Public Enum FormatType
        ''' <summary>
        ''' Member names are the XML values, so WayBill_v2 is read and written as that exact text.
        ''' </summary>
        WayBill
        WayBill_v2
        WayBill_v3
    End Enum

End Namespace
