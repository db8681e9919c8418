' Data holders for an EGAIS waybill: header fields, a shipper, a list of goods, and a form2 record
' with its own positions and its own shipper. They have no behaviour. Every field has a starting
' value, so a new object holds empty strings, zeros, the current time and empty lists instead of
' Nothing.
Imports System.Windows.Forms.ListView

Namespace RenviZo.entity.egais

Public Class shipper
    Public inn As String = String.Empty
    Public kpp As String = String.Empty
    Public name As String = String.Empty

    Sub New()

    End Sub

End Class

Public Class waybill
    Public Class waybillGood
        ''' <summary>
        ''' A new GUID string for each instance, so two goods stay distinct even when their identity
        ''' values are the same.
        ''' </summary>
        Public uid As String = Guid.NewGuid.ToString
        Public identity As String = String.Empty
        Public name As String = String.Empty
        Public quantity As Decimal = 0
        Public realQuantity As Decimal = 0
        Public price As Decimal = 0
        Public capacity As Decimal = 0
        Public alcVolume As Decimal = 0
        Public alcCode As String = String.Empty
        Public productCode As Integer = 0

        Sub New()

        End Sub
    End Class

    ''' <summary>
    ''' Set to the time the object is created, not the document date, until it is assigned.
    ''' </summary>
    Public [Date] As Date = Now
    Public identity As String = String.Empty
    Public number As String = String.Empty
    Public utmAddress As String = String.Empty
    Public shipper As New shipper
    Public goods As New List(Of waybillGood)
    ''' <summary>
    ''' Always created, so code can fill in its positions without a Nothing check.
    ''' </summary>
    Public form2 As New form2
    Public replyId As String = String.Empty
    Public status As waybillStatuses = waybillStatuses.unknown
    Public acceptStatus As waybillActeptStatuses = waybillActeptStatuses.unknown
    Public statusText As String = String.Empty
    ''' <summary>
    ''' A new waybill starts at version 2 unless this is set.
    ''' </summary>
    Public version As Integer = 2
End Class

Public Class form2
    Public utmAddress As String = String.Empty
    Public identity As String = String.Empty
    Public waybillDate As Date = Now
    Public waybillNumber As String = String.Empty
    Public regId As String = String.Empty
    Public waybillShipper As New shipper
    Public positions As New List(Of form2position)

    Public Class form2position
        Public identity As String = String.Empty
        Public form2regInfo As String = String.Empty

        Sub New()

        End Sub

    End Class

End Class

End Namespace
