Namespace RenviZo
Partial Class frm_waybillCard
    Inherits System.Windows.Forms.Form

    Friend WithEvents dg_goodsList As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_menu As System.Windows.Forms.Button
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_waybillNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents InvateDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chk_waybillInWay As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_supplier As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_comment As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_names As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_goods As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_summ As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents add_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miFromCatalog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFromExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFromOtherPoint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miNewGood As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miFromEgais As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_priceSummText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_priceSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_totalPayments As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_paymentsSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_creditSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dg_payments As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_addPayment As System.Windows.Forms.Button
    Friend WithEvents cmd_editPayment As System.Windows.Forms.Button
    Friend WithEvents cmd_deletePayment As System.Windows.Forms.Button
    Friend WithEvents panel_payments As System.Windows.Forms.Panel
    Friend WithEvents chk_withPayments As System.Windows.Forms.CheckBox
    Friend WithEvents cPaymentId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPaymentDataTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPaymentSumm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPaymentMethod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPaymentComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cPaymentUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents findPanel As System.Windows.Forms.ToolStrip
    Friend WithEvents txt_find As System.Windows.Forms.ToolStripTextBox
End Class
End Namespace
