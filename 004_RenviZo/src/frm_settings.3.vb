Imports Newtonsoft.Json

Imports System.Data.OleDb
Imports FastReport

Namespace RenviZo
Partial Public Class frm_settings
    Inherits System.Windows.Forms.Form

    '*** active ---------------------------------------------------------------------------------------
    Private Sub frm_settings_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '------------------------------------------------------------------------------
        Call Me.setMeBackColor()
        '------------------------------------------------------------------------------
    End Sub

    Private Sub setMeBackColor()
        Me.BackColor = CyvaZa.design.backColor
    End Sub

    '*** set controls enable/disable for partner --------------------------------------
    Private Sub setEnableControls()
        '------------------------------------------------------------------------------
        Dim _workModeCheck As Boolean = Not CyvaZa.main.workMode = CyvaZa.workModes.home
        '------------------------------------------------------------------------------
        Dim controls() As Control = {
            group_controlMail, group_controlUploadDB, group_localNetWork, chk_reportsToCloud, main_p, sales_p,
            group_usersExt, clients_p, goods_p, chk_egais, panel_egais, p_discount, chk_autoNumerateWaybills, cmd_distrib,
            cmo_delete, lbl_delete, group_mobileSync
        }
        ' Adding a control to the array above is enough to lock it in home mode. Its previous
        ' enabled state is overwritten on every call.
        For Each li As Control In controls
            ' One flag drives every control in the list: home mode disables them all and any other
            ' mode enables them all. A disabled GroupBox or Panel also disables the controls
            ' inside it, so their children need no separate handling.
            li.Enabled = _workModeCheck
        Next
        ' Action history stays out of the array, so it is only ever locked here, in home mode. In
        ' other modes these two controls keep whatever enabled state they already had rather than
        ' being forced on.
        If Not _workModeCheck Then
            ' The checkbox and its period field are locked together so that no history period can
            ' be edited while the feature itself is unavailable.
            chk_actionHistory.Enabled = False
            num_actionHistoryPeriod.Enabled = False
        End If
        '------------------------------------------------------------------------------
        Dim _partnerInfo As New Funcs.ParnterInfo
        '------------------------------------------------------------------------------
        group_egais.Visible = Not _partnerInfo.partner = Funcs.ParnterInfo.Partners.qualerioGroup
        '------------------------------------------------------------------------------
    End Sub

End Class
End Namespace
