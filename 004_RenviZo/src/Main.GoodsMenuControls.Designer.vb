Namespace RenviZo
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents ДействияСТоваромToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ИнвентаризацияToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents СписатьТоварToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЖурналСписанийToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ПереместитьТоварToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЖурналПеремещенийToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miGoodComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_basketNumText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_basketNum As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents timer2 As System.Windows.Forms.Timer
    Friend WithEvents miЕГАИС As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЖурналПродажToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ВскрытьТаруToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЖурналВскрытияТарыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestMsgToSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЖурналИнвентаризацийToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panel_clientInfo As System.Windows.Forms.Panel
    Friend WithEvents lbl_creditSum As System.Windows.Forms.Label
    Friend WithEvents lbl_deposit As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents panel_deposit As System.Windows.Forms.Panel
    Friend WithEvents cmd_close As System.Windows.Forms.Button
    Friend WithEvents chk_nonFiscalDocument As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ГрупповоеРедактированиеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSalerOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ВозвратПоставщикуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miSync1C As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЗагрузитьФайлСТоварамиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВыгрузитьФайлСПродажамиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ДругиеДействияToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЗапросОстатков1РегТорговыйЗалToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЗапросОстатков2РегТорговыйЗалToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЖурналДействийToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ЗаказыToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents idleTimer As System.Windows.Forms.Timer
    Friend WithEvents miGoodsReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tool_favorites As System.Windows.Forms.ToolStrip
    Friend WithEvents cGoodId As DataGridViewTextBoxColumn
    Friend WithEvents cGoodBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGoodExt1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
