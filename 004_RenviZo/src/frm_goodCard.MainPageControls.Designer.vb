Namespace RenviZo
Partial Class frm_goodCard
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbl_genBarcode As System.Windows.Forms.LinkLabel
    Friend WithEvents txt_name As System.Windows.Forms.TextBox
    Friend WithEvents cmd_category As System.Windows.Forms.Button
    Friend WithEvents group_extColumns As System.Windows.Forms.GroupBox
    Friend WithEvents p_ext1 As System.Windows.Forms.Panel
    Friend WithEvents txt_ext1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ext1 As System.Windows.Forms.Label
    Friend WithEvents p_ext2 As System.Windows.Forms.Panel
    Friend WithEvents txt_ext2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ext2 As System.Windows.Forms.Label
    Friend WithEvents p_ext3 As System.Windows.Forms.Panel
    Friend WithEvents txt_ext3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ext3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents goodPicture As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_comment As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmd_save As System.Windows.Forms.Button
    Friend WithEvents cmd_cancel As System.Windows.Forms.Button
    Friend WithEvents p_ext5 As System.Windows.Forms.Panel
    Friend WithEvents txt_ext5 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ext5 As System.Windows.Forms.Label
    Friend WithEvents p_ext4 As System.Windows.Forms.Panel
    Friend WithEvents txt_ext4 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ext4 As System.Windows.Forms.Label
    Friend WithEvents tab_goodParamets As System.Windows.Forms.TabControl
    Friend WithEvents page_main As System.Windows.Forms.TabPage
    Friend WithEvents page_advInfo As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_price3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_price2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_price1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_price As System.Windows.Forms.TextBox
    Friend WithEvents lbl_price3 As System.Windows.Forms.Label
    Friend WithEvents lbl_price2 As System.Windows.Forms.Label
    Friend WithEvents lbl_price1 As System.Windows.Forms.Label
    Friend WithEvents lbl_price As System.Windows.Forms.Label
    Friend WithEvents page_images As System.Windows.Forms.TabPage
    Friend WithEvents group_stock As System.Windows.Forms.GroupBox
    Friend WithEvents txt_stock As System.Windows.Forms.TextBox
    Friend WithEvents lbl_stock As System.Windows.Forms.Label
    Friend WithEvents page_goodSet As System.Windows.Forms.TabPage
    Friend WithEvents cmd_deleteImage As System.Windows.Forms.Button
    Friend WithEvents cmd_imageRigth As System.Windows.Forms.Button
    Friend WithEvents cmd_imageLeft As System.Windows.Forms.Button
    Friend WithEvents cmd_addImge As System.Windows.Forms.Button
    Friend WithEvents cmd_deleteFromSet As System.Windows.Forms.Button
    Friend WithEvents cmd_editInSet As System.Windows.Forms.Button
    Friend WithEvents cmd_addToSet As System.Windows.Forms.Button
    Friend WithEvents dg_goodsInSet As System.Windows.Forms.DataGridView
    Friend WithEvents cmo_setStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents p_price1 As System.Windows.Forms.Panel
    Friend WithEvents p_priceC As System.Windows.Forms.Panel
End Class
End Namespace
