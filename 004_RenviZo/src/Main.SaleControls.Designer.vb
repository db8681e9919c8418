Namespace RenviZo
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_shtrih As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_basket_goods As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_basket_names As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_print As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents cmd_total As System.Windows.Forms.Button
    Friend WithEvents lbl_total_summ As System.Windows.Forms.Label
    Friend WithEvents txt_nal_summ As System.Windows.Forms.TextBox
    Friend WithEvents lbl_renting As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_summFromClient As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВыходToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miЦенники As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miСправка As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОПрограммеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel11 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_users As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel13 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents miОтчеты As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents СменитьТочкуToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miДействия As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СнятьНаличныеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_moduls As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ТриколорToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ТикетыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПользователиToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents lbl_sale_num As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_time As System.Windows.Forms.Label
    Friend WithEvents cmd_fav As System.Windows.Forms.Button
    Friend WithEvents ИнформацияОЛицензииToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents СотоваяСвязьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miПокупатели As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ДолжникиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OnlineWikiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserCabinetDemoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miТовары As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ДобавитьПокупателиToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
