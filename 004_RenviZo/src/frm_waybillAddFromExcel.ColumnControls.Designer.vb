Namespace RenviZo
Partial Class frm_waybillAddFromExcel
    Inherits System.Windows.Forms.Form

    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmo_template As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents num_price As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_priceCollumn As System.Windows.Forms.Label
    Friend WithEvents chk_PriceNextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents num_priceCoef As System.Windows.Forms.NumericUpDown
    Friend WithEvents r_priceFromInPrice As System.Windows.Forms.RadioButton
    Friend WithEvents r_priceFromColumn As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_commentCollumn As System.Windows.Forms.Label
    Friend WithEvents lbl_ext3Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_priceCCollumn As System.Windows.Forms.Label
    Friend WithEvents lbl_price3Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_ext4Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_ext1Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_ext5Collumn As System.Windows.Forms.Label
    Friend WithEvents lbl_price1Collumn As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbl_ext2Collumn As System.Windows.Forms.Label
    Friend WithEvents num_comment As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_commentNextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_price2Collumn As System.Windows.Forms.Label
    Friend WithEvents chk_ext5NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext1NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_price1NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext4NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext3NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_priceCNextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_price3NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ext2NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents chk_price2NextIfEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_ext1 As System.Windows.Forms.Label
    Friend WithEvents num_ext5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_price1 As System.Windows.Forms.Label
    Friend WithEvents num_ext4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_ext5 As System.Windows.Forms.Label
    Friend WithEvents num_ext3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_price2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_ext2 As System.Windows.Forms.Label
    Friend WithEvents lbl_price2 As System.Windows.Forms.Label
    Friend WithEvents num_ext2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_price1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_ext3 As System.Windows.Forms.Label
    Friend WithEvents num_priceC As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_price3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_priceC As System.Windows.Forms.Label
    Friend WithEvents lbl_price3 As System.Windows.Forms.Label
    Friend WithEvents num_ext1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_ext4 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents num_roundPriceTo As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_roundPrice As System.Windows.Forms.CheckBox
    Friend WithEvents chk_forOldGoodsUseOldPrice As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
End Namespace
