' Defines scalar SQLite functions implemented in .NET for use in SQL text. Lower and Upper use the
' same names as SQLite's built-in lower and upper but call .NET ToLower and ToUpper. RoundAway
' rounds half values away from zero, and CHARINDEX returns a 1-based ordinal position.
Imports System.Data.SQLite

Namespace RenviZo
<SQLiteFunction(Name:="Lower", FuncType:=FunctionType.Scalar, Arguments:=1)> _
Class CustomLower
    Inherits SQLiteFunction
    Public Overrides Function Invoke(args() As Object) As Object
        Return args(0).ToString().ToLower()
    End Function
End Class

<SQLiteFunction(Name:="Upper", FuncType:=FunctionType.Scalar, Arguments:=1)> _
Class CustomUpper
    Inherits SQLiteFunction
    Public Overrides Function Invoke(args() As Object) As Object
        Return args(0).ToString().ToUpper()
    End Function
End Class

<SQLiteFunctionAttribute(Name:="RoundAway", Arguments:=2, FuncType:=FunctionType.Scalar)> _
Public Class RoundAccounting
    Inherits SQLiteFunction
    Public Overrides Function Invoke(args() As Object) As Object
        Dim a As Decimal = 0.0
        Dim b As Integer = 0
        ' Both arguments are parsed from their text forms, and 0 is returned if either fails. A
        ' negative b rounds to tens, hundreds and so on: RoundAway(1250, -2) divides by 100 to get
        ' 12.5, rounds it to 13 and returns 1300. A b below -28 returns 0, and a b above 28 is
        ' clamped to Decimal's 28-digit limit.
        If Decimal.TryParse(args(0).ToString(), a) AndAlso Integer.TryParse(args(1).ToString(), b) Then
            If b < -28 Then Return 0
            If b < 0 Then
                Dim s As Decimal = 1D
                For i As Integer = 1 To -b
                    s *= 10D
                Next
                Return Math.Round(a / s, 0, MidpointRounding.AwayFromZero) * s
            End If
            Return Math.Round(a, Math.Min(b, 28), MidpointRounding.AwayFromZero)
        End If
        Return 0
    End Function
End Class

<SQLiteFunction(Name:="CHARINDEX", FuncType:=FunctionType.Scalar, Arguments:=2)> _
Class CustomCharIndex
    Inherits SQLiteFunction
    Public Overrides Function Invoke(args() As Object) As Object
        ' The first argument is searched for inside the second. IndexOf is 0-based and gives -1
        ' when there is no match, so adding 1 yields a 1-based position or 0: CHARINDEX('b','abc')
        ' is 2.
        Return args(1).ToString.IndexOf(args(0).ToString, StringComparison.Ordinal) + 1
    End Function
End Class
End Namespace
