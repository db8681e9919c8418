' Builds objects by type name through reflection on the entry assembly, and defines a one-argument
' scalar SQLite function named lower. A bare name gets the assembly name prefixed, and any failure
' yields Nothing, which CreateForm passes through its cast. SQLLCase keeps NULL as NULL and
' lowercases everything else.
Namespace RenviZo
Public Class ObjectFinder
    Public Shared Function CreateObjectInstance(ByVal objectName As String) As Object
        Try
            ' E.g. "Main" becomes the entry assembly's name plus ".Main".
            If objectName.LastIndexOf(".") = -1 Then
                objectName = System.Reflection.Assembly.GetEntryAssembly.GetName.Name & "." & objectName
            End If
            Return System.Reflection.Assembly.GetEntryAssembly.CreateInstance(objectName)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function CreateForm(ByVal formName As String) As Form
        Return CType(CreateObjectInstance(formName), Form)
    End Function
End Class

<System.Data.SQLite.SQLiteFunction([Name]:="lower", Arguments:=1, FuncType:=System.Data.SQLite.FunctionType.Scalar)>
Public Class SQLLCase
    Inherits System.Data.SQLite.SQLiteFunction

    Public Overrides Function Invoke(args() As Object) As Object
        Try
            ' Missing input yields an empty string; NULL input yields NULL.
            If args Is Nothing Or IsDBNull(args) Then Return String.Empty
            If args.Length = 0 Then Return String.Empty
            If args(0) Is Nothing Or IsDBNull(args(0)) Then Return DBNull.Value
            ' A non-string argument is lowercased as its text.
            Return Convert.ToString(args(0), System.Globalization.CultureInfo.InvariantCulture).ToLower()
        Catch ex As Exception
            ' Errors during conversion return an empty string.
            Return String.Empty
        End Try
    End Function

End Class
End Namespace
