Namespace RenviZo
Partial Class Sens_main
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmd_count As System.Windows.Forms.Button
    Friend WithEvents txt_nal As System.Windows.Forms.TextBox
    Friend WithEvents cmd_down As System.Windows.Forms.Button
    Friend WithEvents cmd_OK As System.Windows.Forms.Button
    Friend WithEvents cmd_close As System.Windows.Forms.Button
    Friend WithEvents cmd_up As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents lbl_minus As System.Windows.Forms.Label
    Friend WithEvents lbl_summ As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmd_active_orders As System.Windows.Forms.Button
    Friend WithEvents cmd_back As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents menu_list As System.Windows.Forms.ListView
    Friend WithEvents cmd_del As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl_order As System.Windows.Forms.Label
    Friend WithEvents cmd_discount As System.Windows.Forms.Button
    Friend WithEvents cmd_print As System.Windows.Forms.Button
    Friend WithEvents cmd_AllDiscount As System.Windows.Forms.Button
    Friend WithEvents lbl_time As System.Windows.Forms.Label
    Friend WithEvents cmd_more As System.Windows.Forms.Button
    Friend WithEvents cmd_mini As System.Windows.Forms.Button
    Friend WithEvents g_tablesAndPersons As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl_peoples As System.Windows.Forms.Label
    Friend WithEvents lbl_table As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_search As System.Windows.Forms.TextBox
    Friend WithEvents menu_more As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mi_OutMoney As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mi_InputMoney As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mi_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mi_GetXReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mi_getZreport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents panel_client As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_clientSumm As System.Windows.Forms.Label
    Friend WithEvents lbl_discountSumm As System.Windows.Forms.Label
    Friend WithEvents lbl_clientName As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dg_basket As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
End Class
End Namespace
