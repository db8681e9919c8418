' Exposes kernel32's AllocConsole and FreeConsole through P/Invoke, so the process can open or
' release a console of its own.
Imports System
Imports System.Runtime.InteropServices

Namespace RenviZo
Public Class consoleCall
    <DllImport("kernel32.dll")> _
    Public Shared Function AllocConsole() As Boolean
    End Function

    <DllImport("kernel32.dll")> _
    Public Shared Function FreeConsole() As Boolean
    End Function
End Class
End Namespace
