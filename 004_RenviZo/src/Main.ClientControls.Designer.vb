Namespace RenviZo
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents РедактироватьПокупателиToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents РедактироватьКатегорииToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ПосетитьНашСайтToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents МыВконтактеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents group_Discount As System.Windows.Forms.GroupBox
    Friend WithEvents chk_discount As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_clientName As System.Windows.Forms.Label
    Friend WithEvents lbl_client As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_clientSumm As System.Windows.Forms.Label
    Friend WithEvents lbl_discountSumm As System.Windows.Forms.Label
    Friend WithEvents lbl_discount As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ЦенникиИзБазыТоваровToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НастройкиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents СводныйОтчетToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbl_day As System.Windows.Forms.Label
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents ЭтикеткиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПересчетатьКассуToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents kkmSeparate As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dg_basket As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_basketDicountSumm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmd_allGoods As System.Windows.Forms.Button
    Friend WithEvents menuItemGetXreport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuItemGetZreport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВнестиНаличныеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_backToCafe As System.Windows.Forms.Button
    Friend WithEvents МастерОтчетовToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЖурналПродажToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelTotal As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents КаталогТоваровToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НовоеПоступлениеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЖурналПоступленийToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_menu As System.Windows.Forms.Button
    Friend WithEvents cmd_delete As System.Windows.Forms.Button
    Friend WithEvents cmd_discount As System.Windows.Forms.Button
    Friend WithEvents cmd_edit As System.Windows.Forms.Button
    Friend WithEvents basket_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miGoodImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chk_printExtDocs As System.Windows.Forms.LinkLabel
End Class
End Namespace
