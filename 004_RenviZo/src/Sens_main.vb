' Partial Windows Forms form class that holds the form's control fields and per-instance state.
' The constructor builds the controls through InitializeComponent, and Dispose releases the
' designer's components container before the base form cleans up. Grid columns, status labels,
' layout panels and buttons are declared WithEvents so that Handles clauses can bind to them, and
' a few fields keep client, order and display settings for this instance.
Imports ICSharpCode.SharpZipLib.Zip
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Render

Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Sens_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Instance field initializers, including the three settings copies, run before this body. So
    ''' those fields already hold their values when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees MyBase.Dispose runs even if disposing the container throws, so the
        ' form's own resources are still released.
        Try
            ' The container is disposed only on an explicit Dispose (disposing True) and only if
            ' one was created. Otherwise components stays Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls. Assigning a new object to a field
    ''' moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_goods As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_discountOnSale As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents mi_users As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmd_client As System.Windows.Forms.Button
    Friend WithEvents panel_clientInfo As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_discount As System.Windows.Forms.Label
    Friend WithEvents lbl_deposit As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_users As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mi_getGoodsReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmd_comment As System.Windows.Forms.Button
    ''' <summary>
    ''' These columns hold the per-line values of the goods grid, from id and name through price,
    ''' count, discount and sum.
    ''' </summary>
    Friend WithEvents cGoodId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDigits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_comment As System.Windows.Forms.DataGridViewTextBoxColumn

    Private _downTime As DateTime

    ''' <summary>
    ''' The client id starts at -1 and the new-order flag at True. Both are Public, so code outside
    ''' the class can read or change them.
    ''' </summary>
    Public _clientId As Integer = -1
    Public _isNewOrder As Boolean = True
    ''' <summary>
    ''' Starts at zero, meaning no discount until a value is set.
    ''' </summary>
    Private _clientDiscount As Decimal = 0
    Private btnH As Integer = 100
    Private btnW As Integer = 200
    ''' <summary>
    ''' These three values are copied from CyvaZa once, when the form instance is created, so a
    ''' later change to those settings only takes effect on a new instance of the form.
    ''' </summary>
    Private showPhotos As Boolean = CyvaZa.cafe.showPhotosOnMenu
    Private showStock As Boolean = CyvaZa.cafe.showStockInCafe
    Private salesWithZero As Boolean = CyvaZa.main.allowSalesWithZero

End Class
End Namespace
