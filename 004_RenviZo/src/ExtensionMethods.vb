Namespace RenviZo

Public Module ExtensionMethods

    ''' <summary>
    ''' Короткая запись String.Format: "{0} из {1}".f(a, b)
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function f(ByVal format As String, ByVal ParamArray args() As Object) As String
        Return String.Format(format, args)
    End Function

End Module

End Namespace
