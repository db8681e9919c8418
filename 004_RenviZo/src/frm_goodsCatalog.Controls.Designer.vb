Namespace RenviZo
Partial Class frm_goodsCatalog
    Inherits System.Windows.Forms.Form

    Friend WithEvents dg_goodsList As System.Windows.Forms.DataGridView
    Friend WithEvents cmd_add As System.Windows.Forms.Button
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_menu As System.Windows.Forms.Button
    Friend WithEvents menu_goods As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Действие1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Действие2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_search As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents group_searchIn As System.Windows.Forms.GroupBox
    Friend WithEvents chk_ext5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_searchInName As System.Windows.Forms.CheckBox
    Friend WithEvents chk_searchInBarcode As System.Windows.Forms.CheckBox
    Public WithEvents txt_searchQuery As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents r_usualSearch As System.Windows.Forms.RadioButton
    Friend WithEvents r_fullSearch As System.Windows.Forms.RadioButton
    Friend WithEvents chk_nameWithErrors As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_cost As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmo_summOptions As System.Windows.Forms.ComboBox
    Friend WithEvents txt_count As System.Windows.Forms.TextBox
    Friend WithEvents cmo_countOption As System.Windows.Forms.ComboBox
    Friend WithEvents cmd_goodsGroups As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПечатьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chk_downOfMinimum As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_names As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_count As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_more As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_summText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_summ As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_inPriceSummText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_inPriceSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmd_copy As System.Windows.Forms.Button
End Class
End Namespace
