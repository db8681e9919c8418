' Handlers on the main form that open a user-chosen FastReport template over the application's
' database data, and open a web page from a status-bar link. The custom-report path runs an access
' check, then template selection, then data loading under a splash screen, then the report
' preview. The form's Dispose override is also here.
Option Strict Off
Imports System.Windows.Forms
Imports FastReport
Imports System

Namespace RenviZo
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Является обязательной для конструктора форм Windows Forms

    Private Sub ПользовательскиеОтчетыToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCustomReports.Click

        ' Stops here when the access check returns the cancel user id.
        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.reports_master, -1, False) = defs.authUserId_cancel Then
            Return
        End If

        ' The thread is created before the Try so the Catch can abort it too.
        Dim thr As New System.Threading.Thread(AddressOf wait.ShowSplashScreen)

        Try
            Dim templatePath As String = Funcs.Paths.AppDataPath + "/TemplatesFR/customReports"

            Dim reportCh As String = frm_selectFRtemplate._show(templatePath, False)

            ' An empty result means no template was chosen, so nothing is loaded.
            If reportCh.Length > 0 Then
                wait.Label1.Text += " Подготовка данных"

                ' The splash screen runs on its own thread while the dataset is built.
                thr.Start()

                Dim ds As DataSet = Funcs.getDbDataSet()

                Dim d As New FastReport.EnvironmentSettings()
                d.PreviewSettings.Buttons = CType(133, PreviewButtons)
                d.PreviewSettings.ShowInTaskbar = True

                Dim report As New FastReport.Report
                Try

                ' Registers the dataset's tables so the template can bind to them.
                report.RegisterData(ds)

                thr.Abort()
                wait.CloseSplashScreen()

                ' For a chosen "a.frx", loads AppDataPath + "/TemplatesFR/customReports/a.frx".
                report.Load(templatePath + "/" + reportCh)
                report.Show()

                Finally
                ' Disposes the report and dataset even when loading or showing fails; the
                ' exception still reaches the outer Catch.
                report.Dispose()
                ds.Dispose()
                End Try
            End If


        Catch ex As Exception
            thr.Abort()

            frm_errorMsg.error("Ошибка подготовки отчета", ex, True)
        End Try
    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_5nonSupport.Click

    End Sub

    Private Sub lbl_5nonSupportMoreLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_5nonSupportMoreLink.Click
        ' Opens the address through the shell, which hands it to the default handler.
        Process.Start("https://vendor.example/prekrashhenie-podderzhki-5-j-versii/")
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, and the base Dispose runs even if
            ' that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
