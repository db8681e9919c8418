Namespace RenviZo
Partial Class frm_sales
    Inherits System.Windows.Forms.Form

    Friend WithEvents date_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_entries As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_sale_count As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_goods_count As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_textToSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_summ As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txt_name_filter As System.Windows.Forms.TextBox
    Friend WithEvents lbl_textPribl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_pribl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_today As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_month As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_week As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_yestreday As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_back As System.Windows.Forms.LinkLabel
    Friend WithEvents cmd_categories As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СохранитьВExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dg_Sales As System.Windows.Forms.DataGridView
    Friend WithEvents ПечатьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_menu As System.Windows.Forms.Button
    Friend WithEvents cmd_back As System.Windows.Forms.Button
    Friend WithEvents cmd_print As System.Windows.Forms.Button
    Friend WithEvents cmd_search As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents miSelectedGoods As ToolStripMenuItem
    Friend WithEvents miFullSale As ToolStripMenuItem
    Friend WithEvents cmd_info As Button
    Friend WithEvents menu_print As ContextMenuStrip
    Friend WithEvents miPrintCashMemo As ToolStripMenuItem
    Friend WithEvents miPrintDocument As ToolStripMenuItem
    Friend WithEvents Timer1 As Timer
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents lbl_selectClient As LinkLabel
    Friend WithEvents lbl_payMethodText As Label
    Friend WithEvents chk_client As CheckBox
    Friend WithEvents lbl_clientName As Label
    Friend WithEvents cmo_payMethod As ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents group_serverFilter As GroupBox
    Friend WithEvents cmo_section As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmo_user As ComboBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents panel_fiscalFilter As System.Windows.Forms.Panel
End Class
End Namespace
