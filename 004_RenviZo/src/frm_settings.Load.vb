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

    '*** load: every tab from the saved settings --------------------------------------------------------
    Private Sub frm_settings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A result of -1 means no access: the form closes before anything loads.
        If frm_usersRules.doWithLevelAccess(frm_usersRules.actions.main_configs, -1, False) = defs.authUserId_cancel Then Me.Close() : Exit Sub
        ' First: the loaders below then set the EGAIS group and panel from the saved values.
        setEnableControls()
        ' The side menu gets a row for every tab but the café one, which follows the work mode; once,
        ' as the default instance keeps its rows when it is shown again.
        For Each page As TabPage In TabControl1.TabPages
            If page IsNot p_cafe AndAlso Not dg_paramList.Rows.Cast(Of DataGridViewRow).Any(Function(r) page.Name.Equals(r.Tag)) Then dg_paramList.Rows(dg_paramList.Rows.Add(page.Text)).Tag = page.Name
        Next
        ' The options that no LoadSettings function fills; chk_printDocAllways must be set before
        ' LoadSettings.devices reads it. Work mode n is item n-1, as save.newWorkMode reads it.
        cmo_mode.SelectedIndex = CyvaZa.main.workMode - 1
        chk_startWithWindows.Checked = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "TELLAVEL.Market", "")) <> ""
        chk_Qiuckwork.Checked = CyvaZa.cafe.quickWork
        chk_deleteWithSaleBack.Checked = CyvaZa.main.changeCountInSalesAfterReturn
        chk_allowUseNonstandartBarcodes.Checked = CyvaZa.main.useNonStandartBarcode
        chk_doActionsWithActiveUser.Checked = CyvaZa.users.doActionWithActiveUser
        chk_needAuthOnSale.Checked = CyvaZa.users.needAtuhOnSale
        chk_showSalerOrder.Checked = cyvaza2.salerOrder.enable
        chk_printDocAllways.Checked = CyvaZa.devices.receiptPrinter.printAllways
        chk_fullUserNameInDoc.Checked = CyvaZa.devices.receiptPrinter.FullUserNameInDoc
        txt_weightBarcodesPrefix.Text = CyvaZa.devices.barcodeScaner.weightBarcodePrefix
        txt_discountCardsPrefix.Text = CyvaZa.devices.barcodeScaner.discountCardBarcode
        txt_randomGeneratorPrefix.Text = CyvaZa.devices.barcodeScaner.randomGeneratorPrefix
        ' Each loader reports its own error, so one failing group leaves the others loaded.
        LoadSettings.main()
        LoadSettings.devices()
        LoadSettings.remoteControl()
        LoadSettings.sales()
        LoadSettings.cafe()
        LoadSettings.dataBase()
        LoadSettings.userInterface()
        LoadSettings.regional()
        LoadSettings.goodsProperty()
        LoadSettings.other()
        LoadSettings.clients()
    End Sub

    '*** save: checks, then every group; the form closes only when all of them were saved ----------------
    Private Sub cmd_saveSettings_Click(sender As Object, e As EventArgs) Handles cmd_saveSettings.Click
        If Not save.chekParamets() OrElse Not save.chekWorkMode() Then Exit Sub
        ' And, not AndAlso: a group that fails reports its error and the others are still saved.
        If save.main() And save.sales() And save.users() And save.goodsProperty() And save.remoteControl() And save.devices() And
           save.cafe() And save.designAndRegional() And save.ext() And save.dataBase() And save.clients() Then Close()
    End Sub

    Private Sub cmd_cancel_Click(sender As Object, e As EventArgs) Handles cmd_cancel.Click
        Close()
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
