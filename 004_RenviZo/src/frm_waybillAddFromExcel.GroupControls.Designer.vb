Namespace RenviZo
Partial Class frm_waybillAddFromExcel
    Inherits System.Windows.Forms.Form

    Friend WithEvents r_groupAddToBaseIfNew As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_groupSetIfNew As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_groupSet As System.Windows.Forms.LinkLabel
    Friend WithEvents r_groupFromCollumn As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_groupCollumn As System.Windows.Forms.Label
    Friend WithEvents g_groupIfNew As System.Windows.Forms.GroupBox
    Friend WithEvents r_groupSetIfNew As System.Windows.Forms.RadioButton
    Friend WithEvents r_groupSet As System.Windows.Forms.RadioButton
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents g_groupIfEmty As System.Windows.Forms.GroupBox
    Friend WithEvents r_groupNextIfEmpty As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_groupSetIfEmpty As System.Windows.Forms.LinkLabel
    Friend WithEvents r_groupSetIfEmpty As System.Windows.Forms.RadioButton
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmo_dataSheet As System.Windows.Forms.ComboBox
    Friend WithEvents r_activeSheet As System.Windows.Forms.RadioButton
    Friend WithEvents r_selectedSheet As System.Windows.Forms.RadioButton
    Friend WithEvents g_sheetWithData As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents r_barcodeSetEmptyIfEmpty As System.Windows.Forms.RadioButton
    Friend WithEvents r_barcodeNextIfEmpty As System.Windows.Forms.RadioButton
    Friend WithEvents r_barcodeAutoGenerate As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_barcodeCollumn As System.Windows.Forms.Label
    Friend WithEvents g_barcodeIfEmpty As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_countCollumn As System.Windows.Forms.Label
    Friend WithEvents lbl_inPriceCollumn As System.Windows.Forms.Label
    Friend WithEvents lbl_nameCollumn As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents num_group As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents num_barcode As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_countNextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_inPriceNextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents num_count As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmd_open As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_pathToExcelFile As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents g_collumns As System.Windows.Forms.GroupBox
    Friend WithEvents num_inPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents num_name As System.Windows.Forms.NumericUpDown
    Friend WithEvents g_parametrs As System.Windows.Forms.GroupBox
    Friend WithEvents g_oldGoods As System.Windows.Forms.GroupBox
    Friend WithEvents cmo_match2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmo_match1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmo_match3 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_match3column As System.Windows.Forms.Label
    Friend WithEvents lbl_match2column As System.Windows.Forms.Label
    Friend WithEvents num_match3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_match1column As System.Windows.Forms.Label
    Friend WithEvents num_match2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_match1 As System.Windows.Forms.NumericUpDown
End Class
End Namespace
