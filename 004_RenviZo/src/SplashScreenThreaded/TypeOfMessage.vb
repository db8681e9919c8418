' Three message outcomes with fixed integer values, from 0 for success to 2 for error.
Namespace RenviZo.SplashScreenThreaded
    Public Enum TypeOfMessage
        Success = 0
        Warning = 1
        [Error] = 2
    End Enum
End Namespace
