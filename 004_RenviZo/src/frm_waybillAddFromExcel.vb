Imports System.Data.OleDb

Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_waybillAddFromExcel
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmo_match4 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_match4column As System.Windows.Forms.Label
    Friend WithEvents num_match4 As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' Dim at class level declares a Private field. It holds Nothing until something assigns it, so
    ''' any code that reads it must run after that assignment.
    ''' </summary>
    Dim waybillForm As frm_waybillCard
    ''' <summary>
    ''' These three Integer fields start at 0 when the form is created. Any read that happens before
    ''' a value is stored gets 0.
    ''' </summary>
    Dim sGroupSet, sGroupSetIfEmpty, sGroupSetIfNew As Integer
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string. String.IsNullOrEmpty treats both
    ''' cases the same way.
    ''' </summary>
    Dim templatesPath As String
    Dim tempExcelFilePath As String

End Class
End Namespace
