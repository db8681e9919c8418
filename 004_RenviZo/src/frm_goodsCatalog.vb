' Declares the goods catalog window as a Windows Forms form. Its constructor builds the designer
' controls, and its Dispose releases the component container. Its fields hold the menu items, grid
' columns, search controls and progress controls, plus the state for filtering and asynchronous
' loading. That state starts in a neutral setting: no supplier or user (-1), no checked
' categories, an empty query and a stopped load, so reads before any selection see defined values.
Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_goodsCatalog
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone; components is Nothing when the form registered none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Menu items, buttons, the duplicates combo box and the search-in-id check box are declared
    ''' WithEvents so Handles clauses can bind their events.
    ''' </summary>
    Friend WithEvents ЗагрузитьИзExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmd_supplier As System.Windows.Forms.Button
    Friend WithEvents cmd_clearSearch As System.Windows.Forms.Button
    Friend WithEvents СохранитьВToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmo_dubles As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miToLabelScale As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Columns of the catalog grid; all are text columns except cGoodImage, which shows an image.
    ''' </summary>
    Friend WithEvents cGoodId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPriceC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodInPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cGoodMinStock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chk_searchInId As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' ProgressBar1 and lbl_progressStatus sit inside a tool strip, while ProgressBar2 and lbl_wait
    ''' are ordinary controls.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lbl_progressStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_wait As System.Windows.Forms.Label
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Holds the default Date value until a time is assigned.
    ''' </summary>
    Private keyDownTime As Date
    ''' <summary>
    ''' Created together with the form, so the list is empty rather than Nothing before any category
    ''' is checked.
    ''' </summary>
    Private checkedCategories As New List(Of Integer)
    ''' <summary>
    ''' Starts at -1 until a user id is assigned.
    ''' </summary>
    Private _authUserId As Integer = -1

    ''' <summary>
    ''' Выбранный поставщик 
    ''' </summary>
    Private selectedSupplier As Integer = -1

    ''' <summary>
    ''' Состояние асинхронной загрузки
    ''' </summary>
    Private asyncLoadState As asyncLoadStates = asyncLoadStates.Stopped

    ''' <summary>
    ''' Запрос для асинхронной загрузки
    ''' </summary>
    Private query As String = String.Empty
End Class
End Namespace
