' Declares the settings form's constructor and disposal, plus the autostart command text and the
' list of group numbers for the second printer, which the form's other parts use.
Imports System.Windows.Forms

Imports System.Drawing.Printing
Imports System.Windows
Imports Microsoft.Win32
Imports FastReport

Imports RenviZo.Enums
Imports RenviZo.Db
Imports RenviZo.Funcs
Imports RenviZo.Data
Imports RenviZo.Receipting
Imports RenviZo.Receipting.Data
Imports RenviZo.Receipting.Print
Imports RenviZo.FR

Imports SimpleDal.Slick.Recordset

Namespace RenviZo
Partial Public Class frm_settings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubled quotes yield literal quotes, so start receives "Market" as window title, the
    ''' application path as working directory, and Market.exe.
    ''' </summary>
    Private ReadOnly autostartCmd As String = "cmd.exe /c ""start ""Market"" /D """ & Paths.AppPath & "\"" ""Market.exe"""""
    ''' <summary>
    ''' Starts empty on each new form.
    ''' </summary>
    Private selectedGroupForSecondPrinter As New List(Of Integer)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so base disposal runs even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms

End Class
End Namespace
