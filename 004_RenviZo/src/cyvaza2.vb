' Stores settings as text in the configs table, keyed by parameter name, and exposes them as
' Boolean flags. The private params property is the one access path. Its getter returns the stored
' value, or errValue when the row is missing, duplicated or the query fails. Its setter inserts or
' updates the row. The nested salerOrder and Other structures hold only shared members. Each flag
' maps a fixed parameter name onto params, writes True/False via ToString and reads the value back
' with CBool.
Namespace RenviZo
Public Class cyvaza2

    ''' <summary>
    ''' This sentinel is returned by params when no single value can be read. Flag getters compare
    ''' against it before calling CBool, so a missing setting reads as False.
    ''' </summary>
    Private Shared ReadOnly errValue As String = "TELLAVEL-ERROR"

    Private Shared Property params(ByVal parametr As String) As String
        Get
            Try
                Dim dt As DataTable = SQL.SQLSelect("SELECT value FROM configs WHERE parameter='" & TextSQL(parametr) & "'").Tables(0)
                If IsNothing(dt) Then
                    Nlogger.Error("Не удалось получить значение, т.к. dt=nothing")
                    Return errValue
                End If

                ' Exactly one matching row is required. Zero rows (never saved) and several rows
                ' both yield errValue.
                If dt.Rows.Count = 1 Then
                    Return dt.Rows(0)(0).ToString()
                Else
                    Return errValue
                End If
            Catch ex As Exception
                frm_errorMsg.error("Ошибка получения настройки из базы данных", ex, False)
                Return errValue
            End Try
        End Get
        Set(ByVal value As String)
            Try
                Dim dt As DataTable = SQL.SQLSelect("SELECT value FROM configs WHERE parameter='" & TextSQL(parametr) & "'").Tables(0)
                ' When no row exists the setter inserts one. Otherwise the UPDATE rewrites the
                ' value of every row matching the parameter.
                If dt.Rows.Count = 0 Then
                    SQL.SQLInsertUpdate("INSERT INTO configs (parameter, value) VALUES ('" & TextSQL(parametr) & "','" & TextSQL(value) & "') ", True)
                Else
                    SQL.SQLInsertUpdate("UPDATE configs SET value='" & TextSQL(value) & "' WHERE parameter='" & TextSQL(parametr) & "'", True)
                End If
            Catch ex As Exception
                ' Failures are handed to frm_errorMsg.error instead of propagating out of the
                ' setter.
                frm_errorMsg.error("Ошибка сохранения настройки в базу данных", ex, False)
            End Try
        End Set
    End Property

    Public Structure salerOrder
        ''' <summary>
        ''' These are the parameter names in configs for each salerOrder flag. Renaming one leaves
        ''' the value already stored under the old name unread.
        ''' </summary>
        Private Shared ReadOnly sShowSO As String = "showSalerOrder"
        Private Shared ReadOnly sShowPS As String = "showPaymentsSummInSalerOrder"
        Private Shared ReadOnly sShowPSwithM As String = "showPaymentsWithMethodsInSalerOrder"
        Private Shared ReadOnly sShowReturns As String = "showReturnsInSalerOrder"
        Private Shared ReadOnly sShowOuts As String = "showOutsInSalerOrder"
        Private Shared ReadOnly sShowInputs As String = "showInputsInSalerOrder"
        Private Shared ReadOnly sShowSummInBox As String = "showBoxSummInSalerOrder"
        Private Shared ReadOnly sShowBalabce As String = "showBalanceInSalerOrder"
        Private Shared ReadOnly sShowCalendar As String = "showCalendarInSalerOrder"

        Public Shared Property enable As Boolean
            Get
                ' The Try makes enable read as False even when the stored text is something CBool
                ' rejects, such as an arbitrary word.
                Try
                    Dim value As String = params(sShowSO)
                    ' Example: a stored "True" gives True. A missing row gives errValue, and
                    ' AndAlso stops before CBool, giving False.
                    Return value <> errValue AndAlso CBool(value)
                Catch ex As Exception
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Boolean.ToString writes "True" or "False", which CBool reads back.
                params(sShowSO) = value.ToString()
            End Set
        End Property

        Public Shared Property showPaymentSumm As Boolean
            Get
                ' This getter has no Try like the one in enable. A stored value that CBool cannot
                ' convert raises an InvalidCastException to the caller, and the same holds for the
                ' getters below.
                Dim value As String = params(sShowPS)
                Return value <> errValue AndAlso CBool(value)
            End Get
            Set(ByVal value As Boolean)
                params(sShowPS) = value.ToString()
            End Set
        End Property

        Public Shared Property showPaymentsWithMethods As Boolean
            Get
                Dim value As String = params(sShowPSwithM)
                Return value <> errValue AndAlso CBool(value)
            End Get
            Set(ByVal value As Boolean)
                params(sShowPSwithM) = value.ToString()
            End Set
        End Property

        Public Shared Property showReturns As Boolean
            Get
                Dim value As String = params(sShowReturns)
                Return value <> errValue AndAlso CBool(value)
            End Get
            Set(ByVal value As Boolean)
                params(sShowReturns) = value.ToString()
            End Set
        End Property

        Public Shared Property showOuts As Boolean
            Get
                Dim value As String = params(sShowOuts)
                Return value <> errValue AndAlso CBool(value)
            End Get
            Set(ByVal value As Boolean)
                params(sShowOuts) = value.ToString()
            End Set
        End Property

        Public Shared Property showInputs As Boolean
            Get
                Dim value As String = params(sShowInputs)
                Return value <> errValue AndAlso CBool(value)
            End Get
            Set(ByVal value As Boolean)
                params(sShowInputs) = value.ToString()
            End Set
        End Property

        Public Shared Property showSummInBox As Boolean
            Get
                Dim value As String = params(sShowSummInBox)
                Return value <> errValue AndAlso CBool(value)
            End Get
            Set(ByVal value As Boolean)
                params(sShowSummInBox) = value.ToString()
            End Set
        End Property

        Public Shared Property showBalance As Boolean
            Get
                Dim value As String = params(sShowBalabce)
                Return value <> errValue AndAlso CBool(value)
            End Get
            Set(ByVal value As Boolean)
                params(sShowBalabce) = value.ToString()
            End Set
        End Property

        Public Shared Property showCalendar As Boolean
            Get
                Dim value As String = params(sShowCalendar)
                Return value <> errValue AndAlso CBool(value)
            End Get
            Set(ByVal value As Boolean)
                params(sShowCalendar) = value.ToString()
            End Set
        End Property
    End Structure

    Public Structure Other
        Private Shared ReadOnly sRunScriptWithoutAuth As String = "runScriptWithoutAuth"
        ''' <summary>
        ''' This follows the same read and write pattern as salerOrder.enable, including the Try
        ''' that turns an unconvertible stored value into False.
        ''' </summary>
        Public Shared Property runScriptWithoutAuth As Boolean
            Get
                Try
                    Dim value As String = params(sRunScriptWithoutAuth)
                    Return value <> errValue AndAlso CBool(value)
                Catch ex As Exception
                    Return False
                End Try
            End Get
            Set(ByVal value As Boolean)
                ' Writes "True" or "False" under the runScriptWithoutAuth parameter.
                params(sRunScriptWithoutAuth) = value.ToString()
            End Set
        End Property

    End Structure
End Class
End Namespace
