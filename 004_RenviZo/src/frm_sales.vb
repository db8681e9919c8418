' Declares part of a Windows Forms form: the fields for a combo box, a label, a button and a set
' of data grid columns, plus private state values and a constructor and Dispose override. Because
' the fields are declared WithEvents, handler methods elsewhere in the partial class can attach to
' them through Handles clauses.
Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_sales
    Inherits System.Windows.Forms.Form

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmo_fiscal As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmd_clearSearch As Button
    ''' <summary>
    ''' Each grid column has its own field, all text columns except cGoodImage, which holds images.
    ''' </summary>
    Friend WithEvents cId As DataGridViewTextBoxColumn
    Friend WithEvents cNum As DataGridViewTextBoxColumn
    Friend WithEvents cDateTime As DataGridViewTextBoxColumn
    Friend WithEvents cGoodBarcode As DataGridViewTextBoxColumn
    Friend WithEvents cCategory As DataGridViewTextBoxColumn
    Friend WithEvents cName As DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt1 As DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt2 As DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt3 As DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt4 As DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt5 As DataGridViewTextBoxColumn
    Friend WithEvents cCost As DataGridViewTextBoxColumn
    Friend WithEvents cDiscount As DataGridViewTextBoxColumn
    Friend WithEvents cCount As DataGridViewTextBoxColumn
    Friend WithEvents cSumm As DataGridViewTextBoxColumn
    Friend WithEvents cComment As DataGridViewTextBoxColumn
    Friend WithEvents cGoodId As DataGridViewTextBoxColumn
    Friend WithEvents cGoodStock As DataGridViewTextBoxColumn
    Friend WithEvents cUserName As DataGridViewTextBoxColumn
    Friend WithEvents cPribl As DataGridViewTextBoxColumn
    Friend WithEvents cClient As DataGridViewTextBoxColumn
    Friend WithEvents cGoodImage As DataGridViewImageColumn
    Friend WithEvents cCafeOrderNum As DataGridViewTextBoxColumn
    Friend WithEvents cClientGroup As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Starts as an empty list for each new form instance.
    ''' </summary>
    Private checkedCategories As New List(Of Integer)

    Public discountSumm As Double
    Public summIsVisible As Boolean
    ''' <summary>
    ''' Starts at -1, unlike the other integer fields, which start at 0, so an unset client is not
    ''' the same as an id of 0.
    ''' </summary>
    Private _clientId As Integer = -1
    Private _payMethod As Integer
    Private _sectionId As Integer
    Private _userId As Integer
    Private _fiscalStatus As Integer
    Private downTime As DateTime

    ''' <summary>
    ''' InitializeComponent runs first, so the declared controls exist before any later code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit dispose and only if the container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
