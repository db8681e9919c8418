' Works out the next id for order and order-content records by reading the current highest id in
' each table and adding one. Both methods report any failure through frm_errorMsg and then return
' 0, which is also what they return for an empty table.
Imports System.Data.SqlClient
Imports System.Data

Namespace RenviZo
Public Class GetLastValue

    Public Shared Function NewOrderId() As Integer
        Try
            Dim dt As DataTable = SQLSelect("SELECT  id  FROM OrdersList order by id DESC LIMIT 1").Tables(0)
            If dt.Rows.Count = 0 Then
                Return (0)
            Else
                ' The newest row comes first because of the DESC order, so a highest id of 41
                ' gives 42.
                Return (CInt(dt.Rows(0).Item(0)) + 1)
            End If
        Catch ex As Exception
            frm_errorMsg._showError("Ошибка при получении нового значения записи о заказе", ex)
            Return (0)
        End Try
    End Function

    Public Shared Function NewOrderContentId() As Integer
        Try
            Dim dt As DataTable = SQLSelect("SELECT id  FROM OrdersContent order by id DESC LIMIT 1").Tables(0)
            If dt.Rows.Count = 0 Then
                Return (0)
            Else
                Return (CInt(dt.Rows(0).Item(0)) + 1)
            End If

        Catch ex As Exception
            frm_errorMsg._showError("Ошибка при получении нового значения записи содержимого заказов", ex)
            Return (0)
        End Try

    End Function

End Class
End Namespace
