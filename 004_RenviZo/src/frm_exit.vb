' Exit dialog that stores the chosen action in shared selectedCmd (0 cancel, 1 cmd_zOrderAndExit,
' 2 exit, 3 restart) for the caller to read after Close, and saves the shutdown checkbox to
' CyvaZa.main.
Imports RenviZo

Namespace RenviZo
Public Class frm_exit

    Public Shared selectedCmd As Int32
    Private Sub frm_exit_Load(sender As Object, e As EventArgs) Handles Me.Load
        BackColor = design.backColor
        translateForm(Me, Nothing)
        setButtonStyle(Nothing, cmd_cancel, {cmd_exit, cmd_restart, cmd_zOrderAndExit}, Nothing)

        ' Reset on each load, so closing the window without a button leaves 0, the same as cancel.
        selectedCmd = 0
        Dim isNonFiscal As Boolean = CyvaZa.main.nonFiscalForTelsadex
        ' Shown only when the receipt printer reports isKKm and nonFiscalForTelsadex is off.
        cmd_zOrderAndExit.Visible = devices.receiptPrinter.isKKm And Not isNonFiscal


        chk_shutdownPC.Checked = CyvaZa.main.shutdownOnExit
    End Sub


    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        selectedCmd = 0
        Close()
    End Sub

    Private Sub cmd_zOrderAndExit_Click(sender As Object, e As EventArgs) Handles cmd_zOrderAndExit.Click
        selectedCmd = 1
        SaveShutdownState()
        ShutdownOnExit()
        Close()
    End Sub

    Private Sub cmd_exit_Click(sender As Object, e As EventArgs) Handles cmd_exit.Click
        selectedCmd = 2
        SaveShutdownState()
        ShutdownOnExit()
        Close()

    End Sub
    Private Sub cmd_restart_Click(sender As Object, e As EventArgs) Handles cmd_restart.Click
        selectedCmd = 3
        ' Restart saves the checkbox but skips ShutdownOnExit, so no PC shutdown is scheduled.
        SaveShutdownState()
        Close()
    End Sub

    Private Sub SaveShutdownState()
        CyvaZa.main.shutdownOnExit = chk_shutdownPC.Checked
    End Sub

    Private Sub ShutdownOnExit()
        Try
            If chk_shutdownPC.Checked Then
                ' Shell does not wait (False), so Close runs at once while Windows counts down 30
                ' seconds to shutdown.
                Shell("shutdown.exe -s -t 30", AppWinStyle.MinimizedFocus, False, -1)
            End If
        Catch ex As Exception
            frm_errorMsg.error("Ошибка запуска таймера для завершения работы ПК", ex, False)
        End Try
    End Sub


End Class
End Namespace
