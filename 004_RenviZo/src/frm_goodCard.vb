' Declares the designer-generated controls of a Windows Forms card for a good: extra price fields,
' a minimum price field and a certificate tab with nominal, price and reuse options, plus state
' for the good's identifier, images and history.
Imports System.Data.SQLite
Imports RenviZo

Namespace RenviZo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_goodCard
    Inherits System.Windows.Forms.Form

    'Требуется системой для конструктора форм Windows Forms

    Friend WithEvents p_price5 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each price level pairs a panel with a text box and a label.
    ''' </summary>
    Friend WithEvents txt_price5 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_price5 As System.Windows.Forms.Label
    Friend WithEvents p_price4 As System.Windows.Forms.Panel
    Friend WithEvents txt_price4 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_price4 As System.Windows.Forms.Label
    Friend WithEvents panel_minPrice As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_minPrice As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Certificate settings sit on their own tab page.
    ''' </summary>
    Friend WithEvents page_certificate As System.Windows.Forms.TabPage
    Friend WithEvents group_certOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chk_reused As System.Windows.Forms.CheckBox
    Friend WithEvents txt_certNominal As System.Windows.Forms.TextBox
    Friend WithEvents txt_certPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panel_paramets As System.Windows.Forms.Panel
    Friend WithEvents panel_nonGroup As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Public, so code outside the form can set or read it directly.
    ''' </summary>
    Public _goodId As Integer
    Public newNameOrBarcode As String

    ''' <summary>
    ''' Stays Nothing until assigned.
    ''' </summary>
    Private imagesArray() As String
    Private currentImageNum As Integer

    ''' <summary>
    ''' Declared but not created here, so it is Nothing until a list is assigned.
    ''' </summary>
    Private historyList As List(Of HistoryItem)

End Class
End Namespace
