Namespace RenviZo
Partial Class frm_settings
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmo_scanerType As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbl_testKKM As System.Windows.Forms.LinkLabel
    Friend WithEvents chk_startWithWindows As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents goods_p As System.Windows.Forms.TabPage
    Friend WithEvents group_goodsParametrs As System.Windows.Forms.GroupBox
    Friend WithEvents panel_extCollumns As System.Windows.Forms.Panel
    Friend WithEvents txt_ext5Name As System.Windows.Forms.TextBox
    Friend WithEvents chk_ext5 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_ext4Name As System.Windows.Forms.TextBox
    Friend WithEvents chk_ext4 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_ext3Name As System.Windows.Forms.TextBox
    Friend WithEvents chk_ext3 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_ext2Name As System.Windows.Forms.TextBox
    Friend WithEvents chk_ext2 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_ext1Name As System.Windows.Forms.TextBox
    Friend WithEvents chk_ext1 As System.Windows.Forms.CheckBox
    Friend WithEvents group_goodsPrices As System.Windows.Forms.GroupBox
    Friend WithEvents panel_extCost As System.Windows.Forms.Panel
    Friend WithEvents chk_PriceС As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Price3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Price2 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_price3Name As System.Windows.Forms.TextBox
    Friend WithEvents txt_price2Name As System.Windows.Forms.TextBox
    Friend WithEvents chk_Price1 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_price1Name As System.Windows.Forms.TextBox
    Friend WithEvents dg_paramList As System.Windows.Forms.DataGridView
    Friend WithEvents cmo_lang As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_emailReportTime As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents chk_emailReportsInSale As System.Windows.Forms.CheckBox
    Friend WithEvents chk_emailReportsInTime As System.Windows.Forms.CheckBox
    Friend WithEvents txt_emailReportSaleSumm As System.Windows.Forms.TextBox
    Friend WithEvents lbl_mailTest As System.Windows.Forms.LinkLabel
    Friend WithEvents sales_p As System.Windows.Forms.TabPage
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents users_p As System.Windows.Forms.TabPage
    Friend WithEvents chk_doActionsWithActiveUser As System.Windows.Forms.CheckBox
    Friend WithEvents panel_hardware As System.Windows.Forms.Panel
    Friend WithEvents group_beforCheckPrint As System.Windows.Forms.GroupBox
    Friend WithEvents cmo_usedCheckPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents r_beforCheckPrintNowPrint As System.Windows.Forms.RadioButton
    Friend WithEvents r_beforCheckPrintShowPrinters As System.Windows.Forms.RadioButton
    Friend WithEvents r_beforCheckPrintShowPriview As System.Windows.Forms.RadioButton
    Friend WithEvents chk_printExtDocs As System.Windows.Forms.CheckBox
    Friend WithEvents chk_commentForSale As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_openProgramDataFolder As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_openProgramFilesFolder As System.Windows.Forms.LinkLabel
    Friend WithEvents group_interfaceTemplates As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_editDocTemplate As System.Windows.Forms.LinkLabel
    Friend WithEvents cmo_docTemplateSecond As System.Windows.Forms.ComboBox
    Friend WithEvents cmo_docTemplateFirst As System.Windows.Forms.ComboBox
    Friend WithEvents p_cafe As System.Windows.Forms.TabPage
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
End Namespace
