' A partial Windows Forms class for a waybill card. It declares the grid columns and the search
' and file-menu items that handlers attach to through WithEvents. It also holds the state of one
' open waybill: its id, the user, whether it came from EGAIS, and a pending list of goods rows.
' The constructor builds the designer layout, and Dispose releases the component container before
' the base form.
Imports RenviZo.entity.egais

Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_waybillCard
    Inherits System.Windows.Forms.Form

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these toolbar buttons attach to their Click
    ''' events automatically.
    ''' </summary>
    Friend WithEvents cmd_findDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmd_findUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmd_findClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьКакToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each field maps to one column of the goods grid, covering identity, barcode, price, counts
    ''' and the EGAIS-linked values.
    ''' </summary>
    Friend WithEvents cGoodId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodInPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDigits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEgaisCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEgaisIdentity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEgaisFormBregId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cModId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cUid As System.Windows.Forms.DataGridViewTextBoxColumn

    Public _waybillId As Integer
    ''' <summary>
    ''' -1 means no user has been assigned yet, because 0 could be a real id.
    ''' </summary>
    Public _autheredUserId As Integer = -1
    Public _fromEgais As Boolean
    Public egaisWaybill As entity.egais.waybill
    Private selectedSupplierId As Integer
    Private notFromCatalog As Boolean
    Private egaisActWithChanges As Boolean
    Private fromOtherPoint As Boolean
    ''' <summary>
    ''' Starts False, so a freshly opened card counts as unchanged until code sets the flag.
    ''' </summary>
    Private edited As Boolean = False
    ''' <summary>
    ''' The initializer runs before the constructor body, so the list already exists, empty, when
    ''' InitializeComponent executes.
    ''' </summary>
    Private goodsToRowsAdd As New List(Of DataRow)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
