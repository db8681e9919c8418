' Holds the state of the main Windows Forms window, a partial class, as fields only. It keeps
' device objects, barcode scanner input, a basket index with its constant, and mail retry and
' display flags. Shared fields hold one SQLite connection and command, plus server, prefix and
' mode settings, for every instance of Main. WithEvents fields hold the grid columns, menu items
' and status labels.
Imports System.Data.SQLite
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Threading
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms
Imports NLog
Imports System.Net
Imports System.Net.Mail
Imports System.Net.NetworkInformation
Imports System.Management

Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Public lastAccessTime As Date

    ''' <summary>
    ''' Typed as Object, so each member call on these device objects is resolved only at run time,
    ''' and a missing member fails then, not at compile time.
    ''' </summary>
    Public ShtrihMkkm, mgtKkm, ikcKkm, atolScale, scaleCas, scaleMercury31x As Object
    Public icsScale, massaKscale As Object

    Public innInKkm As String

    ''' <summary>
    ''' Private, so only code inside Main can read or set it; it starts at the default Date value
    ''' until assigned.
    ''' </summary>
    Dim _downTime As Date

    ''' <summary>
    ''' Starts at 0, as every Integer field does until assigned.
    ''' </summary>
    Dim currentBasketIndex As Integer
    ''' <summary>
    ''' A compile-time constant of 4 that cannot change at run time; its name is kept as spelled.
    ''' </summary>
    Const maxBasketIdnex As Integer = 4
    Dim isChangeBasket As Boolean

    'Баркод со сканера
    Public BarcodeByScaner As String
    ''' <summary>
    ''' Stays Nothing until a TextBox is assigned, so code that reads it must allow for that.
    ''' </summary>
    Public curBarcodeField As TextBox

    ''' <summary>
    ''' Shared, so every Main instance uses this one connection and command, and replacing either
    ''' affects them all.
    ''' </summary>
    Public Shared mainBaseConnection As SQLiteConnection
    Public Shared mainBaseCommandStr As SQLiteCommand

    ''' <summary>
    ''' Starts at 0 with each new form instance.
    ''' </summary>
    Public mailSendTryCount As Integer
    'Отслеживание времяни, когда изменялся магазин, где реально продают
    'Чтобы не проверять пользователям базу входа каждый раз
    Public Shared serverIpAddress As String
    Public Shared randomBarcodePrefix As String
    ''' <summary>
    ''' Starts at the default Date value until assigned.
    ''' </summary>
    Public Shared lastShopArchiveTime As Date
    ''' <summary>
    ''' Both flags start False until set.
    ''' </summary>
    Public Shared demonstrationVersion As Boolean
    Public Shared hideZerosInCount As Boolean
    'Является ли текузий заказ заказом от поатульника? Если да, - то здесь будет номер этого заказа
    Public Shared clientOrder As ClientOrders

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means any Handles clause for these fields follows reassignment: assigning a new
    ''' object moves the handlers to it, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents cGoodExt2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPriceC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDigits As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cModId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cStock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ГруппыПокупателейToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents miCustomReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_5nonSupport As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_5nonSupportMoreLink As System.Windows.Forms.ToolStripStatusLabel

End Class
End Namespace
